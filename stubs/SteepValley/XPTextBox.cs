// Stand-in for SteepValley.Windows.Forms.XPTextBox (the SteepValley library is not served by any registry):
// a container holding one text box; Text is the typed text and PasswortChar masks it.
using System.ComponentModel;
using System.Windows.Forms;

namespace SteepValley.Windows.Forms
{
	public class XPTextBox : Panel
	{
		private readonly TextBox textBox = new TextBox();

		public XPTextBox()
		{
			textBox.BorderStyle = BorderStyle.FixedSingle;
			textBox.Dock = DockStyle.Fill;
			Controls.Add(textBox);
		}

		[Browsable(true)]
		public override string Text
		{
			get { return textBox.Text; }
			set { textBox.Text = value; }
		}

		/// <summary>The character shown in place of each typed one ('\0' shows the text).</summary>
		public char PasswortChar
		{
			get { return textBox.PasswordChar; }
			set { textBox.PasswordChar = value; }
		}
	}
}
