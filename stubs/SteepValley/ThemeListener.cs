// Stand-in for SteepValley.Windows.Forms.ThemedControls.ThemeListener and ThemeStyle (the SteepValley
// library is not served by any registry). The forms hand it themselves; there is no system theme to follow here.
using System.Windows.Forms;

namespace SteepValley.Windows.Forms.ThemedControls
{
	/// <summary>The look a task box is drawn in; its colours come from its ThemeFormat.</summary>
	public enum ThemeStyle
	{
		Professional
	}

	public class ThemeListener
	{
		private readonly Form form;

		public ThemeListener(Form form)
		{
			this.form = form;
		}
	}
}
