// Stand-in for Syncfusion Windows Forms (Syncfusion.Windows.Forms): arguments of a control's ShowContextMenu event.
using System.ComponentModel;
using System.Drawing;

namespace Syncfusion.Windows.Forms
{
    public delegate void ShowContextMenuEventHandler(object sender, ShowContextMenuEventArgs e);

    /// <summary>Point is in screen coordinates; setting Cancel marks the menu as handled.</summary>
    public class ShowContextMenuEventArgs : CancelEventArgs
    {
        public ShowContextMenuEventArgs(Point point)
        {
            Point = point;
        }

        public Point Point { get; }
    }
}
