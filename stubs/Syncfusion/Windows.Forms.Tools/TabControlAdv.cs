// Stand-in for Syncfusion Windows Forms Tools (Syncfusion.Windows.Forms.Tools): TabControlAdv on a TabControl.
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;

namespace Syncfusion.Windows.Forms.Tools
{
    /// <summary>
    /// TabPages holds every page in the order added, hidden ones (TabVisible off) too; the tab
    /// control itself shows the visible ones.
    /// </summary>
    public class TabControlAdv : TabControl, ISupportInitialize
    {
        private readonly List<TabPage> pages = new List<TabPage>();
        private bool hiding;

        public System.Drawing.Font ActiveTabFont { get; set; }
        public System.Drawing.Color TabPanelBackColor { get; set; }

        /// <summary>The renderer type of the tabs; the system's tabs are drawn whatever it is.</summary>
        public System.Type TabStyle { get; set; }

        public new TabPageAdvCollection TabPages => new TabPageAdvCollection(pages);

        protected override void OnControlAdded(ControlEventArgs e)
        {
            base.OnControlAdded(e);
            if (!(e.Control is TabPage page) || pages.Contains(page)) return;
            pages.Add(page);
            if (page is TabPageAdv adv)
            {
                adv.Owner = this;
                if (!adv.TabVisible) ShowTab(adv);
            }
        }

        protected override void OnControlRemoved(ControlEventArgs e)
        {
            base.OnControlRemoved(e);
            if (!hiding) pages.Remove(e.Control as TabPage);
        }

        /// <summary>Takes the page's tab out, or puts it back after the visible pages before it.</summary>
        internal void ShowTab(TabPageAdv page)
        {
            if (!page.TabVisible)
            {
                hiding = true;
                base.TabPages.Remove(page);
                hiding = false;
            }
            else if (!base.TabPages.Contains(page))
            {
                int index = 0;
                foreach (TabPage before in pages)
                {
                    if (before == page) break;
                    if (base.TabPages.Contains(before)) index++;
                }
                base.TabPages.Insert(index, page);
            }
        }

        public void BeginInit() { }

        public void EndInit() { }
    }
}
