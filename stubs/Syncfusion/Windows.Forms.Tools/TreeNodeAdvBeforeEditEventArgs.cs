// Stand-in for Syncfusion Windows Forms Tools (Syncfusion.Windows.Forms.Tools): a node whose label editing is about to start.
using System.ComponentModel;
using System.Windows.Forms;

namespace Syncfusion.Windows.Forms.Tools
{
    public delegate void TreeNodeAdvBeforeEditEventHandler(object sender, TreeNodeAdvBeforeEditEventArgs e);

    public class TreeNodeAdvBeforeEditEventArgs : CancelEventArgs
    {
        public TreeNodeAdvBeforeEditEventArgs(TreeNodeAdv node)
        {
            Node = node;
        }

        public TreeNodeAdv Node { get; }

        /// <summary>The editor's text, the node's label to start with; a handler may change it.</summary>
        public TextBox TextBox { get; } = new TextBox();
    }
}
