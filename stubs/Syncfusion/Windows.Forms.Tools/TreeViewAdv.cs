// Stand-in for Syncfusion Windows Forms Tools (Syncfusion.Windows.Forms.Tools): TreeViewAdv on a TreeView.
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;

namespace Syncfusion.Windows.Forms.Tools
{
    /// <summary>
    /// A right click selects the node under the mouse and raises ShowContextMenu with the screen point.
    /// </summary>
    public class TreeViewAdv : TreeView, ISupportInitialize
    {
        public TreeViewAdv()
        {
            Nodes = new TreeNodeAdvCollection(base.Nodes);
            Root = new TreeNodeAdv(Nodes);
        }

        /// <summary>The node above the top-level nodes; it is not shown.</summary>
        public TreeNodeAdv Root { get; }

        public TreeNodeAdv GetNodeAtPoint(System.Drawing.Point point, bool textOnly) => GetNodeAt(point) as TreeNodeAdv;

        public event ShowContextMenuEventHandler ShowContextMenu;

        public new TreeNodeAdvCollection Nodes { get; }

        public new TreeNodeAdv SelectedNode
        {
            get => base.SelectedNode as TreeNodeAdv;
            set => base.SelectedNode = value;
        }

        /// <summary>The images a node's LeftImageIndices point into.</summary>
        public ImageList LeftImageList
        {
            get => ImageList;
            set => ImageList = value;
        }

        public List<StyleNamePair> BaseStylePairs { get; } = new List<StyleNamePair>();

        /// <summary>The help-text and tooltip popups the designer styles; shown by nothing here.</summary>
        public Label HelpTextControl { get; } = new Label();

        public Label ToolTipControl { get; } = new Label();

        public void EnsureVisible(TreeNodeAdv node) => node?.EnsureVisible();

        public void BeginInit() { }

        public void EndInit() { }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            if (e.Button == MouseButtons.Right && GetNodeAt(e.Location) is TreeNode node) base.SelectedNode = node;
            base.OnMouseDown(e);
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);
            if (e.Button == MouseButtons.Right) ShowContextMenu?.Invoke(this, new ShowContextMenuEventArgs(PointToScreen(e.Location)));
        }
    }
}
