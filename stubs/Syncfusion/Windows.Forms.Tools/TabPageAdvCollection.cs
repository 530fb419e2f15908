// Stand-in for Syncfusion Windows Forms Tools (Syncfusion.Windows.Forms.Tools): the pages of a TabControlAdv.
using System.Collections;
using System.Collections.Generic;
using System.Windows.Forms;

namespace Syncfusion.Windows.Forms.Tools
{
    public class TabPageAdvCollection : IEnumerable
    {
        private readonly List<TabPage> pages;

        internal TabPageAdvCollection(List<TabPage> pages)
        {
            this.pages = pages;
        }

        public TabPageAdv this[int index] => (TabPageAdv)pages[index];

        public int Count => pages.Count;

        public IEnumerator GetEnumerator() => pages.GetEnumerator();
    }
}
