// Stand-in for Syncfusion Windows Forms Tools (Syncfusion.Windows.Forms.Tools): the click of a ButtonEdit's button.
using System;
using System.Windows.Forms;

namespace Syncfusion.Windows.Forms.Tools
{
    public delegate void ButtonClickedEventHandler(object sender, ButtonClickedEventArgs args);

    public class ButtonClickedEventArgs : EventArgs
    {
        public ButtonClickedEventArgs(Button button)
        {
            Button = button;
        }

        public Button Button { get; }
    }
}
