// Stand-in for Syncfusion Windows Forms Tools (Syncfusion.Windows.Forms.Tools): NumericUpDownExt on a NumericUpDown.
using System.Windows.Forms;

namespace Syncfusion.Windows.Forms.Tools
{
    public class NumericUpDownExt : NumericUpDown
    {
    }
}
