// Stand-in for Syncfusion Windows Forms Tools (Syncfusion.Windows.Forms.Tools): ContextMenuStripEx on a ContextMenuStrip.
using System.Windows.Forms;

namespace Syncfusion.Windows.Forms.Tools
{
    public class ContextMenuStripEx : ContextMenuStrip
    {
    }
}
