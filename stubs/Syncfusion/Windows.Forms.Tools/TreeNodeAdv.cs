// Stand-in for Syncfusion Windows Forms Tools (Syncfusion.Windows.Forms.Tools): TreeNodeAdv, a node of a TreeViewAdv.
using System.Collections;
using System.Drawing;
using System.Windows.Forms;
using Syncfusion.Drawing;

namespace Syncfusion.Windows.Forms.Tools
{
    public class TreeNodeAdv : TreeNode
    {
        public TreeNodeAdv()
        {
            Nodes = new TreeNodeAdvCollection(base.Nodes);
        }

        public TreeNodeAdv(string text) : this()
        {
            Text = text;
        }

        /// <summary>A tree's Root: a node outside the tree whose children are the tree's top-level nodes.</summary>
        internal TreeNodeAdv(TreeNodeAdvCollection treeNodes)
        {
            Nodes = treeNodes;
        }

        public new TreeNodeAdvCollection Nodes { get; }

        public bool HasChildren => Nodes.Count > 0;

        /// <summary>How Sort orders the child nodes by their text.</summary>
        public SortOrder SortOrder { get; set; }

        /// <summary>When set, Sort orders the child nodes with it instead of by text.</summary>
        public IComparer Comparer { get; set; }

        public void Sort()
        {
            if (SortOrder == SortOrder.None && Comparer == null) return;
            var children = new System.Collections.Generic.List<TreeNodeAdv>();
            foreach (TreeNodeAdv child in Nodes) children.Add(child);
            if (Comparer != null) children.Sort((a, b) => Comparer.Compare(a, b) * (SortOrder == SortOrder.Descending ? -1 : 1));
            else children.Sort((a, b) => string.Compare(a.Text, b.Text, System.StringComparison.CurrentCulture) * (SortOrder == SortOrder.Descending ? -1 : 1));
            Nodes.Clear();
            foreach (TreeNodeAdv child in children) Nodes.Add(child);
        }

        /// <summary>A top-level node's parent is its tree's Root.</summary>
        public new TreeNodeAdv Parent => base.Parent as TreeNodeAdv ?? (base.TreeView as TreeViewAdv)?.Root;

        public new TreeViewAdv TreeView => base.TreeView as TreeViewAdv;

        public Rectangle TextBounds => Bounds;

        public Color TextColor
        {
            get => ForeColor;
            set => ForeColor = value;
        }

        /// <summary>The images of the expanded and the collapsed node; the tree draws the collapsed one.</summary>
        public int OpenImgIndex { get; set; } = -1;

        public int ClosedImgIndex
        {
            get => ImageIndex;
            set => ImageIndex = SelectedImageIndex = value;
        }

        public bool Expanded => IsExpanded;

        public void CollapseAll()
        {
            foreach (TreeNodeAdv child in Nodes) child.CollapseAll();
            Collapse();
        }

        public void ResetBackground() => BackColor = Color.Empty;

        public void ResetTextColor() => ForeColor = Color.Empty;

        /// <summary>Moves the node before or after another node, or to the end of its children.</summary>
        public void Move(TreeNodeAdv destination, NodePositions position)
        {
            if (position == NodePositions.Child)
            {
                Move(destination.Nodes);
                return;
            }
            TreeNodeAdvCollection siblings = destination.Parent.Nodes;
            Remove();
            siblings.Insert(siblings.IndexOf(destination) + (position == NodePositions.Next ? 1 : 0), this);
        }

        /// <summary>Moves the node (with its children) to the end of another collection.</summary>
        public void Move(TreeNodeAdvCollection destination)
        {
            Remove();
            destination.Add(this);
        }

        /// <summary>Whether the node shows a check box when its tree shows them; the stand-in tree shows the tree's setting.</summary>
        public bool ShowCheckBox { get; set; } = true;

        /// <summary>A disabled node is greyed; what clicking it does is left to the tree's handlers.</summary>
        public bool Enabled
        {
            get => enabled;
            set
            {
                enabled = value;
                ForeColor = value ? System.Drawing.Color.Empty : System.Drawing.SystemColors.GrayText;
            }
        }

        private bool enabled = true;

        /// <summary>The first child (of a tree's Root, the first top-level node).</summary>
        public new TreeNodeAdv FirstNode => Nodes.Count > 0 ? Nodes[0] : null;

        public new TreeNodeAdv PrevNode => base.PrevNode as TreeNodeAdv;

        public new TreeNodeAdv NextNode => base.NextNode as TreeNodeAdv;

        /// <summary>A node of a MultiColumnTreeView, one sub-item a column.</summary>
        public TreeNodeAdv(MultiColumnTreeView.TreeNodeAdvSubItem[] subItems) : this()
        {
            SubItems = subItems;
        }

        public MultiColumnTreeView.TreeNodeAdvSubItem[] SubItems { get; } = new MultiColumnTreeView.TreeNodeAdvSubItem[0];

        public CheckState CheckState => Checked ? CheckState.Checked : CheckState.Unchecked;

        /// <summary>Text shown when the mouse rests on the node.</summary>
        public string HelpText
        {
            get => ToolTipText;
            set => ToolTipText = value;
        }

        public BrushInfo Background
        {
            get => new BrushInfo(BackColor);
            set => BackColor = value == null ? Color.Empty : value.BackColor;
        }

        public Rectangle TextAndImageBounds => Bounds;

        /// <summary>Where images to the right of the text start.</summary>
        public int RightImagesX => Bounds.Right;

        /// <summary>Images from the tree's LeftImageList shown before the text; the first is drawn.</summary>
        public int[] LeftImageIndices
        {
            get => new[] { ImageIndex };
            set => ImageIndex = SelectedImageIndex = value != null && value.Length > 0 ? value[0] : -1;
        }
    }
}
