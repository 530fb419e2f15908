// Stand-in for Syncfusion Windows Forms Tools (Syncfusion.Windows.Forms.Tools): the selected nodes of a TreeViewAdv.
using Syncfusion.Collections;

namespace Syncfusion.Windows.Forms.Tools
{
    /// <summary>The nodes selected when it was read; the stand-in tree selects one node at a time.</summary>
    public class SelectedNodesCollection : ArrayListExt
    {
        public new TreeNodeAdv this[int index] => (TreeNodeAdv)base[index];
    }
}
