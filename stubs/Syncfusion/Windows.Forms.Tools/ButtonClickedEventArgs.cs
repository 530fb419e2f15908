// Stand-in for Syncfusion Windows Forms Tools (Syncfusion.Windows.Forms.Tools): the click of a ButtonEdit's button.
using System;

namespace Syncfusion.Windows.Forms.Tools
{
    public delegate void ButtonClickedEventHandler(object sender, ButtonClickedEventArgs args);

    public class ButtonClickedEventArgs : EventArgs
    {
    }
}
