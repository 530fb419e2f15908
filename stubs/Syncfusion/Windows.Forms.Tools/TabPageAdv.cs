// Stand-in for Syncfusion Windows Forms Tools (Syncfusion.Windows.Forms.Tools): a page of a TabControlAdv.
using System.Windows.Forms;

namespace Syncfusion.Windows.Forms.Tools
{
    /// <summary>A page with TabVisible off is taken out of its tab control and put back at its place when turned on.</summary>
    public class TabPageAdv : TabPage
    {
        private bool tabVisible = true;
        private TabControl owner;
        private int ownerIndex;

        public bool ThemesEnabled { get; set; }

        public System.Drawing.Font TabFont { get; set; }

        public bool TabVisible
        {
            get => tabVisible;
            set
            {
                if (tabVisible == value) return;
                tabVisible = value;
                if (!value) Hide(Parent as TabControl);
                else if (owner != null && !owner.TabPages.Contains(this)) owner.TabPages.Insert(System.Math.Min(ownerIndex, owner.TabPages.Count), this);
            }
        }

        internal void Hide(TabControl tabs)
        {
            if (tabs == null || !tabs.TabPages.Contains(this)) return;
            owner = tabs;
            ownerIndex = tabs.TabPages.IndexOf(this);
            tabs.TabPages.Remove(this);
        }
    }
}
