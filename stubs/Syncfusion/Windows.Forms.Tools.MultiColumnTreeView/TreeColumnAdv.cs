// Stand-in for Syncfusion Windows Forms Tools (Syncfusion.Windows.Forms.Tools.MultiColumnTreeView): a column of a MultiColumnTreeView.
using System.Drawing;

namespace Syncfusion.Windows.Forms.Tools.MultiColumnTreeView
{
    public class TreeColumnAdv
    {
        public string Text { get; set; } = "";
        public int Width { get; set; } = 100;
        public Font Font { get; set; }
        public bool Highlighted { get; set; }
    }
}
