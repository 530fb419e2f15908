// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms): ButtonAdv on a Button.
using System.Windows.Forms;

namespace Syncfusion.Windows.Forms
{
    /// <summary>A PushButton toggles State between Pressed and Unpressed on each click; Pressed draws it flat.</summary>
    public class ButtonAdv : Button
    {
        private ButtonAdvState state;

        public ButtonAppearance Appearance { get; set; }
        public ButtonAdvBorderStyle BorderStyleAdv { get; set; }
        public Tools.ButtonTypes ButtonType { get; set; }
        public bool UseVisualStyle { get; set; }
        public bool PushButton { get; set; }

        public ButtonAdvState State
        {
            get => state;
            set
            {
                state = value;
                FlatStyle = value == ButtonAdvState.Pressed ? FlatStyle.Flat : FlatStyle.Standard;
            }
        }

        protected override void OnClick(System.EventArgs e)
        {
            if (PushButton) State = State == ButtonAdvState.Pressed ? ButtonAdvState.Unpressed : ButtonAdvState.Pressed;
            base.OnClick(e);
        }
    }
}
