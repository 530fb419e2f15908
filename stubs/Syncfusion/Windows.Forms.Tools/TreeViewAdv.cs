// Stand-in for Syncfusion Windows Forms Tools (Syncfusion.Windows.Forms.Tools): TreeViewAdv on a TreeView.
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;

namespace Syncfusion.Windows.Forms.Tools
{
    /// <summary>
    /// A right click leaves the selection as it is (the library keeps the clicked node apart, as RMouseDownNode)
    /// and raises ShowContextMenu with the screen point.
    /// AfterInteractiveChecks follows every change of a node's check box. BeforeExpand and BeforeCollapse
    /// may cancel; a drag hands ItemDrag the selected nodes as an array. Label editing (LabelEdit, BeginEdit)
    /// raises BeforeEdit, then NodeEditorValidateString and NodeEditorValidating, which may refuse the label
    /// (Cancel) and reopen the editor (ContinueEditing), then NodeEditorValidated once the label is taken.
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

        public TreeNodeAdv GetNodeAtPoint(System.Drawing.Point point) => GetNodeAt(point) as TreeNodeAdv;

        public TreeNodeAdv GetNodeAtPoint(int x, int y) => GetNodeAt(x, y) as TreeNodeAdv;

        public new event TreeViewAdvCancelableNodeEventHandler BeforeExpand;
        public new event TreeViewAdvCancelableNodeEventHandler BeforeCollapse;
        public event TreeNodeAdvBeforeEditEventHandler BeforeEdit;
        public event TreeNodeAdvCancelableEditEventHandler NodeEditorValidateString;
        public event TreeNodeAdvCancelableEditEventHandler NodeEditorValidating;
        public event TreeNodeAdvEditEventHandler NodeEditorValidated;

        private TreeNodeAdv editingNode;

        public TreeSelectionMode SelectionMode { get; set; }

        /// <summary>The selected node; the stand-in selects one node at a time.</summary>
        public SelectedNodesCollection SelectedNodes
        {
            get
            {
                var selected = new SelectedNodesCollection();
                if (SelectedNode != null) selected.Add(SelectedNode);
                return selected;
            }
        }

        /// <summary>The nodes whose check box is checked, when read.</summary>
        public SelectedNodesCollection CheckedNodes
        {
            get
            {
                var check = new SelectedNodesCollection();
                AddChecked(base.Nodes, check);
                return check;
            }
        }

        private static void AddChecked(TreeNodeCollection nodes, SelectedNodesCollection check)
        {
            foreach (TreeNode node in nodes)
            {
                if (node.Checked) check.Add(node);
                AddChecked(node.Nodes, check);
            }
        }

        public bool AllowKeyboardSearch { get; set; }
        public bool AutoScrolling { get; set; }
        public bool DragOnText { get; set; }
        public bool HistoryEnabled { get; set; }
        public Syncfusion.Drawing.BrushInfo SelectedNodeBackground { get; set; }
        public Syncfusion.Drawing.BrushInfo InactiveSelectedNodeBackground { get; set; }
        public System.Drawing.Color InactiveSelectedNodeForeColor { get; set; }
        public bool Office2007ScrollBars { get; set; }
        public ImageList RightImageList { get; set; }
        public bool SortWithChildNodes { get; set; }

        /// <summary>Opens the editor on the selected node when LabelEdit is on.</summary>
        public void BeginEdit() => BeginEdit(SelectedNode);

        public void BeginEdit(TreeNodeAdv node)
        {
            if (LabelEdit && node != null) node.BeginEdit();
        }

        public void EndEdit() => EndEdit(false);

        /// <summary>Closes an open editor, keeping the typed label unless cancel.</summary>
        public void EndEdit(bool cancel) => editingNode?.EndEdit(cancel);

        protected override void OnBeforeLabelEdit(NodeLabelEditEventArgs e)
        {
            base.OnBeforeLabelEdit(e);
            var before = new TreeNodeAdvBeforeEditEventArgs(e.Node as TreeNodeAdv);
            before.TextBox.Text = e.Node.Text;
            BeforeEdit?.Invoke(this, before);
            if (before.TextBox.Text != e.Node.Text) e.Node.Text = before.TextBox.Text;
            e.CancelEdit |= before.Cancel;
            if (!e.CancelEdit) editingNode = e.Node as TreeNodeAdv;
        }

        protected override void OnAfterLabelEdit(NodeLabelEditEventArgs e)
        {
            editingNode = null;
            var node = e.Node as TreeNodeAdv;
            base.OnAfterLabelEdit(e);
            if (e.CancelEdit || node == null) return;
            var check = new TreeNodeAdvCancelableEditEventArgs(node, e.Label ?? node.Text);
            NodeEditorValidateString?.Invoke(this, check);
            if (!check.Cancel) NodeEditorValidating?.Invoke(this, check);
            if (check.Cancel)
            {
                e.CancelEdit = true;
                if (check.ContinueEditing) BeginInvoke(new MethodInvoker(() => { LabelEdit = true; node.BeginEdit(); }));
                return;
            }
            node.Text = check.Label;
            NodeEditorValidated?.Invoke(this, new TreeNodeAdvEditEventArgs(node, check.Label));
        }

        protected override void OnBeforeExpand(TreeViewCancelEventArgs e)
        {
            base.OnBeforeExpand(e);
            var args = new TreeViewAdvCancelableNodeEventArgs(e.Node as TreeNodeAdv);
            BeforeExpand?.Invoke(this, args);
            e.Cancel |= args.Cancel;
        }

        protected override void OnBeforeCollapse(TreeViewCancelEventArgs e)
        {
            base.OnBeforeCollapse(e);
            var args = new TreeViewAdvCancelableNodeEventArgs(e.Node as TreeNodeAdv);
            BeforeCollapse?.Invoke(this, args);
            e.Cancel |= args.Cancel;
        }

        /// <summary>The dragged node is selected and handed on, as the selection, in an array.</summary>
        protected override void OnItemDrag(ItemDragEventArgs e)
        {
            if (e.Item is TreeNodeAdv node) SelectedNode = node;
            base.OnItemDrag(new ItemDragEventArgs(e.Button, new[] { SelectedNode }));
        }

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

        /// <summary>Whether the tree has nodes (the stand-in's tree holds no child controls of its own to count).</summary>
        public new bool HasChildren => Nodes.Count > 0;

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

        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);
            if (e.Button == MouseButtons.Right) ShowContextMenu?.Invoke(this, new ShowContextMenuEventArgs(PointToScreen(e.Location)));
        }
    }
}
