// Stand-in for SteepValley.Windows.Forms.XPLine (the SteepValley library is not served by any registry):
// a one-pixel line in LineColor, across the control (Horizontal) or down it (Vertical).
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace SteepValley.Windows.Forms
{
	public class XPLine : Panel
	{
		private Color lineColor = SystemColors.ControlDark;
		private LinearGradientMode orientation = LinearGradientMode.Horizontal;

		public XPLine()
		{
			SetStyle(ControlStyles.ResizeRedraw, true);
		}

		public Color LineColor { get { return lineColor; } set { lineColor = value; Invalidate(); } }
		public LinearGradientMode Orientation { get { return orientation; } set { orientation = value; Invalidate(); } }

		protected override void OnPaint(PaintEventArgs e)
		{
			base.OnPaint(e);
			using (Pen pen = new Pen(lineColor))
			{
				switch (orientation)
				{
					case LinearGradientMode.Vertical:
						e.Graphics.DrawLine(pen, Width / 2, 0, Width / 2, Height - 1);
						break;
					case LinearGradientMode.ForwardDiagonal:
						e.Graphics.DrawLine(pen, 0, 0, Width - 1, Height - 1);
						break;
					case LinearGradientMode.BackwardDiagonal:
						e.Graphics.DrawLine(pen, 0, Height - 1, Width - 1, 0);
						break;
					default:
						e.Graphics.DrawLine(pen, 0, Height / 2, Width - 1, Height / 2);
						break;
				}
			}
		}
	}
}
