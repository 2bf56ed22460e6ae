/*
 * Shows a chosen subset of a shared task-box list: callers fill taskBoxList, then modify clears
 * the panel and adds the boxes at the given positions, in the order given.
 */
using SteepValley.Windows.Forms;
using SteepValley.Windows.Forms.ThemedControls;
using System.Collections;

namespace MSNBotUI
{
	/// <summary>
	/// Description résumée de MyTaskPanel.
	/// </summary>
	public class MyTaskPanel:XPTaskPanel
	{
		private ArrayList _taskBoxList;
		private ArrayList _iTaskBoxList;
		private Mediator med;
		
		public MyTaskPanel()
		{
			_taskBoxList=new ArrayList();
			_iTaskBoxList=new ArrayList();
		}
		
		public void setMediator(Mediator md)
		{
			med=md;
		}
		
		public void modify(int[] indices)
		{
			// Clearing first keeps only this call's boxes visible; an index past the list's end
			// throws.
			this.Controls.Clear();
			foreach(int i in indices)
			{
				// This list is never cleared, so indices pile up across calls.
				_iTaskBoxList.Add(i);
				this.Controls.Add((XPTaskBox)this._taskBoxList[i]);
			}
			this.Refresh();
		}
		
		public ArrayList taskBoxList
		{
			get{return _taskBoxList;}
			set{_taskBoxList=value;}
		}
	}
}
