using System.Windows.Forms;

namespace GIP101Sample
{
	/// <summary>
	/// Hides and shows the pages of a TabControl by their original index, the order the pages had
	/// when the manager was made. A shown page goes back to its original place among the pages
	/// still shown.
	/// </summary>
	public class TabPageManager
	{
		private readonly TabControl _tabControl;
		private readonly TabPage[] _tabPages;

		public TabPageManager(TabControl tabControl)
		{
			_tabControl = tabControl;
			_tabPages = new TabPage[tabControl.TabPages.Count];
			((System.Collections.ICollection)tabControl.TabPages).CopyTo(_tabPages, 0);
		}

		public void ChangeTabPageVisible(int index, bool visible)
		{
			TabPage page = _tabPages[index];
			if (_tabControl.TabPages.Contains(page) == visible)
			{
				return;
			}
			if (!visible)
			{
				_tabControl.TabPages.Remove(page);
				return;
			}
			int pos = 0;
			for (int i = 0; i < index; i++)
			{
				if (_tabControl.TabPages.Contains(_tabPages[i]))
				{
					pos++;
				}
			}
			_tabControl.TabPages.Insert(pos, page);
		}
	}
}
