// Stand-in for SteepValley.Windows.Forms.XPBalloonTip (the SteepValley library is not served by any
// registry): a component that joins the container it is given and keeps its Enabled switch; nothing shows a tip.
using System.ComponentModel;

namespace SteepValley.Windows.Forms
{
	public class XPBalloonTip : Component
	{
		public XPBalloonTip(IContainer container)
		{
			container.Add(this);
		}

		public bool Enabled { get; set; }
	}
}
