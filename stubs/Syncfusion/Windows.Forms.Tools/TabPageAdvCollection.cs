// Stand-in for Syncfusion Windows Forms Tools (Syncfusion.Windows.Forms.Tools): the pages of a TabControlAdv.
using System.Collections;
using System.Collections.Generic;
using System.Windows.Forms;

namespace Syncfusion.Windows.Forms.Tools
{
    public class TabPageAdvCollection : IEnumerable
    {
        private readonly TabControlAdv tabs;
        private readonly List<TabPage> pages;

        internal TabPageAdvCollection(TabControlAdv tabs, List<TabPage> pages)
        {
            this.tabs = tabs;
            this.pages = pages;
        }

        public TabPageAdv this[int index] => (TabPageAdv)pages[index];

        public int Count => pages.Count;

        public void Add(TabPage page) => tabs.Controls.Add(page);

        public void Remove(TabPage page) => tabs.Controls.Remove(page);

        public int IndexOf(TabPage page) => pages.IndexOf(page);

        public bool Contains(TabPage page) => pages.Contains(page);

        public IEnumerator GetEnumerator() => pages.GetEnumerator();
    }
}
