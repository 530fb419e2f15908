// Stand-in for Syncfusion Windows Forms Tools (Syncfusion.Windows.Forms.Tools): follows the node under a drag and where a drop would land.
using System.Drawing;

namespace Syncfusion.Windows.Forms.Tools
{
    /// <summary>
    /// SetHighlightNode asks QueryAllowedPositionsForNode about the node under the drag: a point within
    /// EdgeSensitivityOnTop of its top lands above it; elsewhere it lands on the node when the handler
    /// shows the selection highlight (the node is then drawn highlighted), else below it.
    /// </summary>
    public class TreeViewAdvDragHighlightTracker
    {
        private readonly TreeViewAdv tree;
        private Color highlightBack;

        public TreeViewAdvDragHighlightTracker(TreeViewAdv tree)
        {
            this.tree = tree;
        }

        public event QueryAllowedPositionsEventHandler QueryAllowedPositionsForNode;
        public event QueryDragInsertInfoEventHandler QueryDragInsertInfo;

        public TreeNodeAdv HighlightNode { get; private set; }
        public TreeViewDropPositions DropPosition { get; private set; }
        public int EdgeSensitivityOnTop { get; set; } = 4;

        public void SetHighlightNode(TreeNodeAdv node, Point point)
        {
            ClearHighlightNode();
            if (node == null) return;
            var allowed = new QueryAllowedPositionsEventArgs(node);
            QueryAllowedPositionsForNode?.Invoke(tree, allowed);
            HighlightNode = node;
            if (point.Y < node.Bounds.Top + EdgeSensitivityOnTop && (allowed.AllowedPositions & TreeViewDropPositions.AboveNode) != 0)
                DropPosition = TreeViewDropPositions.AboveNode;
            else if (allowed.ShowSelectionHighlight && (allowed.AllowedPositions & TreeViewDropPositions.OnNode) != 0)
                DropPosition = TreeViewDropPositions.OnNode;
            else if ((allowed.AllowedPositions & TreeViewDropPositions.BelowNode) != 0)
                DropPosition = TreeViewDropPositions.BelowNode;
            var insert = new QueryDragInsertInfoEventArgs();
            QueryDragInsertInfo?.Invoke(tree, insert);
            highlightBack = node.BackColor;
            node.BackColor = DropPosition == TreeViewDropPositions.OnNode ? SystemColors.Highlight : insert.DragInsertColor;
        }

        public void ClearHighlightNode()
        {
            if (HighlightNode != null) HighlightNode.BackColor = highlightBack;
            HighlightNode = null;
            DropPosition = TreeViewDropPositions.None;
        }
    }
}
