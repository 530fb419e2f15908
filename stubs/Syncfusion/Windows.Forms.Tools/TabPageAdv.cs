// Stand-in for Syncfusion Windows Forms Tools (Syncfusion.Windows.Forms.Tools): a page of a TabControlAdv.
using System.Windows.Forms;

namespace Syncfusion.Windows.Forms.Tools
{
    public class TabPageAdv : TabPage
    {
        public bool ThemesEnabled { get; set; }
    }
}
