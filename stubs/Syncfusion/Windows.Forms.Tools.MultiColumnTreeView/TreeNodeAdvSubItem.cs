// Stand-in for Syncfusion Windows Forms Tools (Syncfusion.Windows.Forms.Tools.MultiColumnTreeView): the text of a node in one column.
using System.Drawing;

namespace Syncfusion.Windows.Forms.Tools.MultiColumnTreeView
{
    public class TreeNodeAdvSubItem
    {
        public string Text { get; set; } = "";
        public StringAlignment Alignment { get; set; }
    }
}
