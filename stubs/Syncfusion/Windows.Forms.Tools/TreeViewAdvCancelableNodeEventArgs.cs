// Stand-in for Syncfusion Windows Forms Tools (Syncfusion.Windows.Forms.Tools): a node about to expand or collapse.
using System.ComponentModel;

namespace Syncfusion.Windows.Forms.Tools
{
    public delegate void TreeViewAdvCancelableNodeEventHandler(object sender, TreeViewAdvCancelableNodeEventArgs e);

    public class TreeViewAdvCancelableNodeEventArgs : CancelEventArgs
    {
        public TreeViewAdvCancelableNodeEventArgs(TreeNodeAdv node)
        {
            Node = node;
        }

        public TreeNodeAdv Node { get; }
    }
}
