// Stand-in for Telerik's RadRibbonBar (Telerik.Windows.Controls): its tabs shown as a tab control.
using System.Windows.Controls;

namespace Telerik.Windows.Controls
{
    public class RadRibbonBar : TabControl
    {
    }
}
