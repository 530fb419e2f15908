// Stand-in for Syncfusion Windows Forms Tools (Syncfusion.Windows.Forms.Tools): how many nodes a TreeViewAdv selects.
namespace Syncfusion.Windows.Forms.Tools
{
    public enum TreeSelectionMode { MultiSelectSameLevel, MultiSelectAll }
}
