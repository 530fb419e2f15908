// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms): the closing of a drop-down or popup.
using System;

namespace Syncfusion.Windows.Forms
{
    public delegate void PopupClosedEventHandler(object sender, PopupClosedEventArgs e);

    public class PopupClosedEventArgs : EventArgs
    {
    }
}
