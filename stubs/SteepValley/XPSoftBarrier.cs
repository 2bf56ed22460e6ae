// Stand-in for SteepValley.Windows.Forms.ThemedControls.XPSoftBarrier and its ThemeFormat (the SteepValley
// library is not served by any registry): a panel with a gradient body and, when ShowHeader is set, a header
// band showing HeaderText above the controls it holds.
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace SteepValley.Windows.Forms.ThemedControls
{
	/// <summary>The colours, font and header height a soft barrier is painted with.</summary>
	public class SoftBarrierThemeFormat
	{
		public SoftBarrierThemeFormat()
		{
			HeaderHeight = 48;
			HeaderTextColor = SystemColors.ActiveCaptionText;
			HeaderTextFont = new Font("Tahoma", 14F, FontStyle.Bold);
			LeftHeaderColor = SystemColors.ActiveCaption;
			RightHeaderColor = SystemColors.GradientActiveCaption;
			TopBodyColor = SystemColors.GradientInactiveCaption;
			BottomBodyColor = SystemColors.InactiveCaption;
		}

		public int HeaderHeight { get; set; }
		public Color HeaderTextColor { get; set; }
		public Font HeaderTextFont { get; set; }
		public Color LeftHeaderColor { get; set; }
		public Color RightHeaderColor { get; set; }
		public Color TopBodyColor { get; set; }
		public Color BottomBodyColor { get; set; }
	}

	public class XPSoftBarrier : Panel
	{
		private readonly SoftBarrierThemeFormat themeFormat = new SoftBarrierThemeFormat();
		private string headerText = "";
		private bool showHeader = true;

		public XPSoftBarrier()
		{
			SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer | ControlStyles.AllPaintingInWmPaint, true);
		}

		public SoftBarrierThemeFormat ThemeFormat { get { return themeFormat; } }
		public string HeaderText { get { return headerText; } set { headerText = value ?? ""; Invalidate(); } }
		public bool ShowHeader { get { return showHeader; } set { showHeader = value; Invalidate(); } }

		protected override void OnPaintBackground(PaintEventArgs e)
		{
			if (Width <= 0 || Height <= 0) return;
			Graphics g = e.Graphics;
			using (Brush b = new LinearGradientBrush(ClientRectangle, themeFormat.TopBodyColor, themeFormat.BottomBodyColor, LinearGradientMode.Vertical))
				g.FillRectangle(b, ClientRectangle);
			if (!showHeader || themeFormat.HeaderHeight <= 0) return;
			Rectangle header = new Rectangle(0, 0, Width, themeFormat.HeaderHeight);
			using (Brush b = new LinearGradientBrush(header, themeFormat.LeftHeaderColor, themeFormat.RightHeaderColor, LinearGradientMode.Horizontal))
				g.FillRectangle(b, header);
			header.Inflate(-8, 0);
			TextRenderer.DrawText(g, headerText, themeFormat.HeaderTextFont ?? Font, header, themeFormat.HeaderTextColor,
				TextFormatFlags.Left | TextFormatFlags.VerticalCenter | TextFormatFlags.SingleLine | TextFormatFlags.EndEllipsis);
		}
	}
}
