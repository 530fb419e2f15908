// Stand-in for Syncfusion Windows Forms Tools (Syncfusion.Windows.Forms.Tools): where a dragged node lands by the highlighted node.
namespace Syncfusion.Windows.Forms.Tools
{
    public enum TreeViewDropPositions { None = 0, AboveNode = 1, BelowNode = 2, OnNode = 4 }
}
