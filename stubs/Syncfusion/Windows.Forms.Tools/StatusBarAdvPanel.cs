// Stand-in for Syncfusion Windows Forms Tools (Syncfusion.Windows.Forms.Tools): a text panel of a status bar, on a Label.
using System.Windows.Forms;

namespace Syncfusion.Windows.Forms.Tools
{
    public class StatusBarAdvPanel : Label
    {
    }
}
