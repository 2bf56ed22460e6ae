// Stand-in for SteepValley.Windows.Forms.ThemedControls.XPTaskBox, XPTaskBoxSpecial and the task box's
// ThemeFormat (the SteepValley library is not served by any registry): a box whose header shows HeaderText;
// a click on the header collapses the box to its header or expands it again.
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace SteepValley.Windows.Forms.ThemedControls
{
	/// <summary>The colours, fonts and chevron images a task box is painted with.</summary>
	public class TaskBoxThemeFormat
	{
		private readonly Control owner;
		private Font bodyFont;
		private Color bodyTextColor;

		internal TaskBoxThemeFormat(Control owner)
		{
			this.owner = owner;
			BodyColor = SystemColors.Window;
			BorderColor = Color.White;
			HeaderFont = new Font("Tahoma", 8F, FontStyle.Bold);
			HeaderTextColor = SystemColors.ActiveCaptionText;
			HeaderTextHighlightColor = SystemColors.HighlightText;
			LeftHeaderColor = SystemColors.ActiveCaption;
			RightHeaderColor = SystemColors.GradientActiveCaption;
		}

		public Color BodyColor { get; set; }
		public Color BorderColor { get; set; }
		public Font HeaderFont { get; set; }
		public Color HeaderTextColor { get; set; }
		public Color HeaderTextHighlightColor { get; set; }
		public Color LeftHeaderColor { get; set; }
		public Color RightHeaderColor { get; set; }
		public Bitmap ChevronUp { get; set; }
		public Bitmap ChevronUpHighlight { get; set; }
		public Bitmap ChevronDown { get; set; }
		public Bitmap ChevronDownHighlight { get; set; }

		/// <summary>The font of the box's body, handed on to the controls it holds.</summary>
		public Font BodyFont
		{
			get { return bodyFont; }
			set { bodyFont = value; if (value != null) owner.Font = value; }
		}

		/// <summary>The text colour of the box's body, handed on to the controls it holds.</summary>
		public Color BodyTextColor
		{
			get { return bodyTextColor; }
			set { bodyTextColor = value; owner.ForeColor = value; }
		}
	}

	public class XPTaskBox : Panel
	{
		public delegate void CollapsedHandler(object sender, EventArgs e);
		public delegate void ExpandedHandler(object sender, EventArgs e);

		/// <summary>Raised when a click on the header has folded the box up to its header.</summary>
		public event CollapsedHandler Collapsed;
		/// <summary>Raised when a click on the header has opened the box again.</summary>
		public event ExpandedHandler Expanded;

		private const int HeaderBand = 25, Gap = 4;
		private readonly TaskBoxThemeFormat themeFormat;
		private string headerText = "";
		private Icon icon;
		private bool expanded = true, overHeader;
		private int expandedHeight;

		public XPTaskBox()
		{
			themeFormat = new TaskBoxThemeFormat(this);
			SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer | ControlStyles.AllPaintingInWmPaint, true);
		}

		public string HeaderText { get { return headerText; } set { headerText = value ?? ""; Invalidate(); } }
		public Icon Icon { get { return icon; } set { icon = value; Invalidate(); } }
		/// <summary>When set, the header lights up while the mouse is over it.</summary>
		public bool Highlighted { get; set; }
		public ThemeStyle Theme { get; set; }
		public TaskBoxThemeFormat ThemeFormat { get { return themeFormat; } }
		public bool IsExpanded { get { return expanded; } }

		/// <summary>The height of the area above the body: the header, where the box's top padding is.</summary>
		private int HeaderHeight { get { return Math.Max(Padding.Top, HeaderBand + Gap); } }

		private Rectangle HeaderRect
		{
			get { return new Rectangle(0, HeaderHeight - Gap - HeaderBand, Width - 1, HeaderBand); }
		}

		protected override void OnPaint(PaintEventArgs e)
		{
			base.OnPaint(e);
			Graphics g = e.Graphics;
			Rectangle header = HeaderRect;
			Rectangle body = new Rectangle(0, header.Bottom, Width - 1, Height - header.Bottom - 1);
			if (body.Height > 0)
			{
				using (Brush b = new SolidBrush(themeFormat.BodyColor)) g.FillRectangle(b, body);
				using (Pen p = new Pen(themeFormat.BorderColor)) g.DrawRectangle(p, body);
			}
			if (header.Width > 0)
				using (Brush b = new LinearGradientBrush(new Rectangle(header.X, header.Y, header.Width + 1, header.Height),
					themeFormat.LeftHeaderColor, themeFormat.RightHeaderColor, LinearGradientMode.Horizontal))
					g.FillRectangle(b, header);

			int textLeft = 8;
			if (icon != null)
			{
				int size = Math.Min(32, HeaderHeight - Gap);
				g.DrawIcon(icon, new Rectangle(4, header.Bottom - size, size, size));
				textLeft = size + 8;
			}
			bool lit = Highlighted && overHeader;
			Bitmap chevron = expanded ? (lit ? themeFormat.ChevronUpHighlight : themeFormat.ChevronUp)
				: (lit ? themeFormat.ChevronDownHighlight : themeFormat.ChevronDown);
			int textRight = header.Right - 4;
			if (chevron != null)
			{
				g.DrawImage(chevron, header.Right - chevron.Width - 4, header.Y + (header.Height - chevron.Height) / 2, chevron.Width, chevron.Height);
				textRight -= chevron.Width + 4;
			}
			Rectangle textRect = new Rectangle(textLeft, header.Y, Math.Max(0, textRight - textLeft), header.Height);
			TextRenderer.DrawText(g, headerText, themeFormat.HeaderFont ?? Font, textRect,
				lit ? themeFormat.HeaderTextHighlightColor : themeFormat.HeaderTextColor,
				TextFormatFlags.Left | TextFormatFlags.VerticalCenter | TextFormatFlags.SingleLine | TextFormatFlags.EndEllipsis);
		}

		protected override void OnMouseMove(MouseEventArgs e)
		{
			base.OnMouseMove(e);
			bool over = e.Y < HeaderHeight;
			if (over != overHeader)
			{
				overHeader = over;
				Cursor = over ? Cursors.Hand : Cursors.Default;
				Invalidate();
			}
		}

		protected override void OnMouseLeave(EventArgs e)
		{
			base.OnMouseLeave(e);
			overHeader = false;
			Invalidate();
		}

		protected override void OnMouseClick(MouseEventArgs e)
		{
			base.OnMouseClick(e);
			if (e.Button == MouseButtons.Left && e.Y < HeaderHeight)
			{
				if (expanded) Collapse(); else Expand();
			}
		}

		private void Collapse()
		{
			expandedHeight = Height;
			expanded = false;
			Height = HeaderHeight;
			Invalidate();
			if (Collapsed != null) Collapsed(this, EventArgs.Empty);
		}

		private void Expand()
		{
			expanded = true;
			Height = expandedHeight;
			Invalidate();
			if (Expanded != null) Expanded(this, EventArgs.Empty);
		}
	}

	/// <summary>A task box set apart from the others by its own ThemeFormat colours.</summary>
	public class XPTaskBoxSpecial : XPTaskBox
	{
	}
}
