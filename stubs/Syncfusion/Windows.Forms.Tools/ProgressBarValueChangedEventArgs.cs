// Stand-in for Syncfusion Windows Forms Tools (Syncfusion.Windows.Forms.Tools): the value change of a ProgressBarAdv.
using System;

namespace Syncfusion.Windows.Forms.Tools
{
    public delegate void ProgressBarValueChangedEventHandler(object sender, ProgressBarValueChangedEventArgs e);

    /// <summary>Text is the custom text a handler asks for; Handled says it set one.</summary>
    public class ProgressBarValueChangedEventArgs : EventArgs
    {
        public string Text { get; set; }
        public bool Handled { get; set; }
    }
}
