// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms): a mouse event that can be cancelled.
using System.ComponentModel;
using System.Windows.Forms;

namespace Syncfusion.Windows.Forms
{
    public delegate void CancelMouseEventHandler(object sender, CancelMouseEventArgs e);

    public class CancelMouseEventArgs : CancelEventArgs
    {
        public CancelMouseEventArgs(MouseEventArgs e)
        {
            MouseEventArgs = e;
        }

        public MouseEventArgs MouseEventArgs { get; }
    }
}
