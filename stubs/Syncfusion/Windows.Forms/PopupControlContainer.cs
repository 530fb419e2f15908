// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms): PopupControlContainer, a panel shown as a popup.
using System.Drawing;
using System.Windows.Forms;

namespace Syncfusion.Windows.Forms
{
    /// <summary>ShowPopup shows the panel and its controls in a drop-down at a screen point; HidePopup closes it.</summary>
    public class PopupControlContainer : Panel
    {
        private readonly ToolStripDropDown dropDown = new ToolStripDropDown { Padding = Padding.Empty };

        public bool IsShowing => dropDown.Visible;

        public void ShowPopup(Point screenLocation)
        {
            if (dropDown.Items.Count == 0) dropDown.Items.Add(new ToolStripControlHost(this) { Margin = Padding.Empty, Padding = Padding.Empty, AutoSize = false, Size = Size });
            dropDown.Show(screenLocation);
        }

        public void HidePopup()
        {
            dropDown.Close();
        }
    }
}
