// Stand-in for Syncfusion Windows Forms Tools (Syncfusion.Windows.Forms.Tools): CheckBoxAdv on a CheckBox.
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Syncfusion.Windows.Forms.Tools
{
    public class CheckBoxAdv : CheckBox, ISupportInitialize
    {
        /// <summary>
        /// All of these are only stored in this stub, which draws a plain CheckBox, unlike
        /// Syncfusion's CheckBoxAdv, which paints with them.
        /// </summary>
        public Color BorderColor { get; set; }
        public Color GradientStart { get; set; }
        public Color GradientEnd { get; set; }
        public Color HotBorderColor { get; set; }
        public Size ImageCheckBoxSize { get; set; }
        public Color ShadowColor { get; set; }
        public Point ShadowOffset { get; set; }
        public bool ThemesEnabled { get; set; }

        public void BeginInit() { }

        public void EndInit() { }
    }
}
