// Stand-in for Syncfusion Windows Forms Tools (Syncfusion.Windows.Forms.Tools): ComboBoxAdv on a ComboBox.
using System.ComponentModel;
using System.Windows.Forms;

namespace Syncfusion.Windows.Forms.Tools
{
    public class ComboBoxAdv : ComboBox, ISupportInitialize
    {
        public bool IgnoreThemeBackground { get; set; }
        public VisualStyle Style { get; set; }
        public bool SuppressDropDownEvent { get; set; }

        public void BeginInit() { }
        public void EndInit() { }
    }
}
