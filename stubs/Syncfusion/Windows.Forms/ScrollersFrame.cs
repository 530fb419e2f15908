// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms): a frame that draws themed scroll bars around a control.
using System.ComponentModel;

namespace Syncfusion.Windows.Forms
{
    /// <summary>The control keeps its own scroll bars here.</summary>
    public class ScrollersFrame : Component
    {
    }
}
