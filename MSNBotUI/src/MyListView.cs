using SteepValley.Windows.Forms;

namespace MSNBotUI
{
	/// <summary>
	/// Liste des contacts et des logs, qui connaît le médiateur comme MyTaskPanel.
	/// </summary>
	public class MyListView:XPListView
	{
		private Mediator med;
		
		public void setMediator(Mediator md)
		{
			med=md;
		}
	}
}
