// Stand-in for VbPowerPack.ImageButton (the VbPowerPack library is not served by any registry):
// a button drawn from its images (normal, hover, pressed, disabled) that raises Click with no arguments.
using System.Drawing;
using System.Windows.Forms;

namespace VbPowerPack
{
	/// <summary>How the image is placed in the button.</summary>
	public enum ImageButtonSizeMode
	{
		Normal,
		StretchImage,
		CenterImage
	}

	public class ImageButton : Control
	{
		public delegate void ClickEventHandler();

		/// <summary>Raised when the button is clicked with the mouse or with the space bar.</summary>
		public new event ClickEventHandler Click;

		private Image normalImage, hoverImage, pressedImage, disabledImage;
		private ImageButtonSizeMode sizeMode = ImageButtonSizeMode.Normal;
		private ContentAlignment textAlign = ContentAlignment.MiddleCenter;
		private Color transparentColor = Color.Empty;
		private bool showFocusRect = true;
		private bool hover, pressed;

		public ImageButton()
		{
			SetStyle(ControlStyles.SupportsTransparentBackColor | ControlStyles.UserPaint | ControlStyles.AllPaintingInWmPaint
				| ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw, true);
		}

		public Image NormalImage { get { return normalImage; } set { normalImage = value; Invalidate(); } }
		public Image HoverImage { get { return hoverImage; } set { hoverImage = value; Invalidate(); } }
		public Image PressedImage { get { return pressedImage; } set { pressedImage = value; Invalidate(); } }
		public Image DisabledImage { get { return disabledImage; } set { disabledImage = value; Invalidate(); } }
		public ImageButtonSizeMode SizeMode { get { return sizeMode; } set { sizeMode = value; Invalidate(); } }
		public ContentAlignment TextAlign { get { return textAlign; } set { textAlign = value; Invalidate(); } }
		/// <summary>The colour of the images that is drawn as see-through.</summary>
		public Color TransparentColor { get { return transparentColor; } set { transparentColor = value; Invalidate(); } }
		public bool ShowFocusRect { get { return showFocusRect; } set { showFocusRect = value; Invalidate(); } }
		/// <summary>Given to the form that holds the button when the button is clicked.</summary>
		public DialogResult DialogResult { get; set; }

		private Image CurrentImage
		{
			get
			{
				if (!Enabled && disabledImage != null) return disabledImage;
				if (pressed && pressedImage != null) return pressedImage;
				if ((hover || pressed) && hoverImage != null) return hoverImage;
				return normalImage;
			}
		}

		protected override void OnPaint(PaintEventArgs e)
		{
			base.OnPaint(e);
			Image img = CurrentImage;
			if (img != null)
			{
				Rectangle r;
				if (sizeMode == ImageButtonSizeMode.StretchImage)
					r = ClientRectangle;
				else if (sizeMode == ImageButtonSizeMode.CenterImage)
					r = new Rectangle((Width - img.Width) / 2, (Height - img.Height) / 2, img.Width, img.Height);
				else
					r = new Rectangle(0, 0, img.Width, img.Height);
				if (transparentColor.IsEmpty)
					e.Graphics.DrawImage(img, r);
				else
				{
					using (var attr = new System.Drawing.Imaging.ImageAttributes())
					{
						attr.SetColorKey(transparentColor, transparentColor);
						e.Graphics.DrawImage(img, r, 0, 0, img.Width, img.Height, GraphicsUnit.Pixel, attr);
					}
				}
			}
			if (!string.IsNullOrEmpty(Text))
				TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, Enabled ? ForeColor : SystemColors.GrayText, TextFlags());
			if (showFocusRect && Focused)
				ControlPaint.DrawFocusRectangle(e.Graphics, ClientRectangle);
		}

		private TextFormatFlags TextFlags()
		{
			TextFormatFlags f = TextFormatFlags.SingleLine;
			switch (textAlign)
			{
				case ContentAlignment.TopLeft: case ContentAlignment.MiddleLeft: case ContentAlignment.BottomLeft: f |= TextFormatFlags.Left; break;
				case ContentAlignment.TopRight: case ContentAlignment.MiddleRight: case ContentAlignment.BottomRight: f |= TextFormatFlags.Right; break;
				default: f |= TextFormatFlags.HorizontalCenter; break;
			}
			switch (textAlign)
			{
				case ContentAlignment.TopLeft: case ContentAlignment.TopCenter: case ContentAlignment.TopRight: f |= TextFormatFlags.Top; break;
				case ContentAlignment.BottomLeft: case ContentAlignment.BottomCenter: case ContentAlignment.BottomRight: f |= TextFormatFlags.Bottom; break;
				default: f |= TextFormatFlags.VerticalCenter; break;
			}
			return f;
		}

		protected override void OnMouseEnter(System.EventArgs e) { hover = true; Invalidate(); base.OnMouseEnter(e); }
		protected override void OnMouseLeave(System.EventArgs e) { hover = false; Invalidate(); base.OnMouseLeave(e); }

		protected override void OnMouseDown(MouseEventArgs e)
		{
			if (e.Button == MouseButtons.Left) { pressed = true; Focus(); Invalidate(); }
			base.OnMouseDown(e);
		}

		protected override void OnMouseUp(MouseEventArgs e)
		{
			bool wasPressed = pressed;
			pressed = false;
			Invalidate();
			base.OnMouseUp(e);
			if (wasPressed && e.Button == MouseButtons.Left && ClientRectangle.Contains(e.Location))
				PerformClick();
		}

		protected override void OnKeyUp(KeyEventArgs e)
		{
			base.OnKeyUp(e);
			if (e.KeyCode == Keys.Space)
				PerformClick();
		}

		protected override void OnEnabledChanged(System.EventArgs e) { Invalidate(); base.OnEnabledChanged(e); }
		protected override void OnGotFocus(System.EventArgs e) { Invalidate(); base.OnGotFocus(e); }
		protected override void OnLostFocus(System.EventArgs e) { Invalidate(); base.OnLostFocus(e); }

		private void PerformClick()
		{
			if (!Enabled) return;
			if (DialogResult != DialogResult.None)
			{
				Form f = FindForm();
				if (f != null) f.DialogResult = DialogResult;
			}
			if (Click != null) Click();
		}
	}
}
