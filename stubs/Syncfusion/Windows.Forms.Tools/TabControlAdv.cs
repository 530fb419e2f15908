// Stand-in for Syncfusion Windows Forms Tools (Syncfusion.Windows.Forms.Tools): TabControlAdv on a TabControl.
using System.ComponentModel;
using System.Windows.Forms;

namespace Syncfusion.Windows.Forms.Tools
{
    public class TabControlAdv : TabControl, ISupportInitialize
    {
        public void BeginInit() { }

        public void EndInit() { }
    }
}
