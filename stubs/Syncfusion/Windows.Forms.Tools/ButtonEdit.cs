// Stand-in for Syncfusion Windows Forms Tools (Syncfusion.Windows.Forms.Tools): ButtonEdit, an edit box with a button beside it.
using System.Windows.Forms;

namespace Syncfusion.Windows.Forms.Tools
{
    /// <summary>The button raises ButtonClicked.</summary>
    public class ButtonEdit : UserControl
    {
        public ButtonEdit()
        {
            var button = new Button { Text = "...", Dock = DockStyle.Right, Width = 24 };
            button.Click += (s, e) => ButtonClicked?.Invoke(this, new ButtonClickedEventArgs());
            Controls.Add(button);
        }

        public event ButtonClickedEventHandler ButtonClicked;
    }
}
