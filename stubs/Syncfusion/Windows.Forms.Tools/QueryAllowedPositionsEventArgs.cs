// Stand-in for Syncfusion Windows Forms Tools (Syncfusion.Windows.Forms.Tools): the drop positions a highlighted node allows.
using System;

namespace Syncfusion.Windows.Forms.Tools
{
    /// <summary>
    /// Handlers may narrow AllowedPositions, which starts as above, below and on the node.
    /// </summary>
    public delegate void QueryAllowedPositionsEventHandler(object sender, QueryAllowedPositionsEventArgs e);

    public class QueryAllowedPositionsEventArgs : EventArgs
    {
        public QueryAllowedPositionsEventArgs(TreeNodeAdv highlightNode)
        {
            HighlightNode = highlightNode;
        }

        public TreeNodeAdv HighlightNode { get; }
        public TreeViewDropPositions AllowedPositions { get; set; } = TreeViewDropPositions.AboveNode | TreeViewDropPositions.BelowNode | TreeViewDropPositions.OnNode;
        public bool ShowSelectionHighlight { get; set; } = true;
    }
}
