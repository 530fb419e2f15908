// Stand-in for Syncfusion Windows Forms Tools (Syncfusion.Windows.Forms.Tools): SplitContainerAdv on a SplitContainer.
using System.Windows.Forms;

namespace Syncfusion.Windows.Forms.Tools
{
    public class SplitContainerAdv : SplitContainer
    {
    }
}
