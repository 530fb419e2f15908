// Stand-in for Telerik's RadRibbonTab (Telerik.Windows.Controls): one tab of a RadRibbonBar.
using System.Windows.Controls;

namespace Telerik.Windows.Controls
{
    public class RadRibbonTab : TabItem
    {
    }
}
