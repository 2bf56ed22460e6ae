// Stand-in for SteepValley.Windows.Forms.ThemedControls.XPTaskPanel and its ThemeFormat (the SteepValley
// library is not served by any registry): a panel with a top-to-bottom gradient that holds task boxes
// where they are placed.
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace SteepValley.Windows.Forms.ThemedControls
{
	/// <summary>The two colours of a task panel's background.</summary>
	public class TaskPanelThemeFormat
	{
		public TaskPanelThemeFormat()
		{
			TopColor = SystemColors.GradientInactiveCaption;
			BottomColor = SystemColors.InactiveCaption;
		}

		public Color TopColor { get; set; }
		public Color BottomColor { get; set; }
	}

	public class XPTaskPanel : Panel
	{
		private readonly TaskPanelThemeFormat themeFormat = new TaskPanelThemeFormat();

		public XPTaskPanel()
		{
			SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer | ControlStyles.AllPaintingInWmPaint, true);
		}

		public TaskPanelThemeFormat ThemeFormat { get { return themeFormat; } }

		protected override void OnPaintBackground(PaintEventArgs e)
		{
			if (Width <= 0 || Height <= 0) return;
			using (Brush b = new LinearGradientBrush(ClientRectangle, themeFormat.TopColor, themeFormat.BottomColor, LinearGradientMode.Vertical))
				e.Graphics.FillRectangle(b, ClientRectangle);
		}
	}
}
