// Stand-in for Syncfusion Windows Forms Tools (Syncfusion.Windows.Forms.Tools): TreeViewAdv on a TreeView.
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;

namespace Syncfusion.Windows.Forms.Tools
{
    /// <summary>
    /// A right click selects the node under the mouse and raises ShowContextMenu with the screen point.
    /// AfterInteractiveChecks follows every change of a node's check box.
    /// </summary>
    public class TreeViewAdv : TreeView, ISupportInitialize
    {
        public TreeViewAdv()
        {
            Nodes = new TreeNodeAdvCollection(base.Nodes);
            Root = new TreeNodeAdv(Nodes);
            AfterCheck += (s, e) => AfterInteractiveChecks?.Invoke(this, new TreeNodeAdvEventArgs(e.Node as TreeNodeAdv));
            DrawNode += (s, e) =>
            {
                e.DrawDefault = true;
                if (e.Node is TreeNodeAdv node) AfterNodePaint?.Invoke(this, new TreeNodeAdvPaintEventArgs(node, e.Graphics, e.Bounds));
            };
        }

        /// <summary>The node above the top-level nodes; it is not shown.</summary>
        public TreeNodeAdv Root { get; }

        public TreeNodeAdv GetNodeAtPoint(System.Drawing.Point point, bool textOnly) => GetNodeAt(point) as TreeNodeAdv;

        public event ShowContextMenuEventHandler ShowContextMenu;
        public event TreeNodeAdvEventHandler AfterInteractiveChecks;
        public event TreeNodeAdvPaintEventHandler AfterNodePaint;

        public bool ShowCheckBoxes
        {
            get => CheckBoxes;
            set => CheckBoxes = value;
        }

        /// <summary>Checking a node does not check its children here; the handlers of AfterInteractiveChecks do.</summary>
        public bool InteractiveCheckBoxes { get; set; }

        public AccelerateScrollingBehavior AccelerateScrolling { get; set; }

        /// <summary>With owner drawing, AfterNodePaint follows the drawing of each node.</summary>
        public bool OwnerDrawNodes
        {
            get => DrawMode != TreeViewDrawMode.Normal;
            set => DrawMode = value ? TreeViewDrawMode.OwnerDrawText : TreeViewDrawMode.Normal;
        }

        public bool VScroll
        {
            get => Scrollable;
            set => Scrollable = value;
        }

        /// <summary>0 scrolls to the first node.</summary>
        public int VScrollPos
        {
            get => TopNode == null ? 0 : TopNode.Index;
            set { if (value == 0 && base.Nodes.Count > 0) TopNode = base.Nodes[0]; }
        }

        /// <summary>The highlighted node.</summary>
        public TreeNodeAdv ActiveNode
        {
            get => SelectedNode;
            set => SelectedNode = value;
        }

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
