// Stand-in for Syncfusion Windows Forms Tools (Syncfusion.Windows.Forms.Tools): ButtonEdit, a text box with a button beside it.
using System.Windows.Forms;

namespace Syncfusion.Windows.Forms.Tools
{
    /// <summary>The button raises ButtonClicked.</summary>
    public class ButtonEdit : UserControl
    {
        private readonly TextBox textBox = new TextBox { Dock = DockStyle.Fill };

        public ButtonEdit()
        {
            var button = new Button { Text = "...", Dock = DockStyle.Right, Width = 24 };
            button.Click += (s, e) => ButtonClicked?.Invoke(this, new ButtonClickedEventArgs(button));
            Controls.Add(textBox);
            Controls.Add(button);
            Height = textBox.Height;
        }

        public event ButtonClickedEventHandler ButtonClicked;

        public override string Text
        {
            get => textBox.Text;
            set => textBox.Text = value;
        }
    }
}
