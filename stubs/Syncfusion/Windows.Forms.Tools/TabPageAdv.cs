// Stand-in for Syncfusion Windows Forms Tools (Syncfusion.Windows.Forms.Tools): a page of a TabControlAdv.
using System.Windows.Forms;

namespace Syncfusion.Windows.Forms.Tools
{
    /// <summary>
    /// A page with TabVisible off stays in its TabControlAdv's TabPages but its tab is not shown;
    /// TabEnabled enables the page's content.
    /// </summary>
    public class TabPageAdv : TabPage
    {
        private bool tabVisible = true;

        internal TabControlAdv Owner { get; set; }

        public bool ThemesEnabled { get; set; }

        public System.Drawing.Font TabFont { get; set; }

        public bool TabEnabled
        {
            get => Enabled;
            set => Enabled = value;
        }

        public bool TabVisible
        {
            get => tabVisible;
            set
            {
                if (tabVisible == value) return;
                tabVisible = value;
                Owner?.ShowTab(this);
            }
        }
    }
}
