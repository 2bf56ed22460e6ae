// Stand-in for SteepValley.Windows.Forms.XPLinkedLabelIcon (the SteepValley library is not served by any
// registry): a link label with an icon at its left; a click on either raises LinkClicked.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace SteepValley.Windows.Forms
{
	public class XPLinkedLabelIcon : Panel
	{
		private const int IconSize = 16, Gap = 4;
		private readonly LinkLabel link = new LinkLabel();
		private Icon icon;

		public event EventHandler LinkClicked;

		public XPLinkedLabelIcon()
		{
			link.AutoSize = false;
			link.BackColor = Color.Transparent;
			link.TextAlign = ContentAlignment.MiddleLeft;
			link.Location = new Point(IconSize + Gap, 0);
			link.Size = new Size(Math.Max(0, Width - IconSize - Gap), Height);
			link.Anchor = AnchorStyles.Left | AnchorStyles.Top | AnchorStyles.Right | AnchorStyles.Bottom;
			link.LinkClicked += delegate { OnLinkClicked(); };
			Controls.Add(link);
			SetStyle(ControlStyles.ResizeRedraw, true);
		}

		public Icon Icon { get { return icon; } set { icon = value; Invalidate(); } }

		public override string Text
		{
			get { return link.Text; }
			set { link.Text = value; }
		}

		public LinkArea LinkArea { get { return link.LinkArea; } set { link.LinkArea = value; } }
		public Color LinkColor { get { return link.LinkColor; } set { link.LinkColor = value; } }
		public Color VisitedLinkColor { get { return link.VisitedLinkColor; } set { link.VisitedLinkColor = value; } }
		public Color DisabledLinkColor { get { return link.DisabledLinkColor; } set { link.DisabledLinkColor = value; } }

		protected override void OnPaint(PaintEventArgs e)
		{
			base.OnPaint(e);
			if (icon != null)
				e.Graphics.DrawIcon(icon, new Rectangle(0, Math.Max(0, (Height - IconSize) / 2), IconSize, IconSize));
		}

		protected override void OnMouseClick(MouseEventArgs e)
		{
			base.OnMouseClick(e);
			if (e.Button == MouseButtons.Left && e.X < IconSize + Gap)
				OnLinkClicked();
		}

		protected virtual void OnLinkClicked()
		{
			if (Enabled && LinkClicked != null)
				LinkClicked(this, EventArgs.Empty);
		}
	}
}
