// Stand-in for Syncfusion Windows Forms Tools (Syncfusion.Windows.Forms.Tools): TreeNodeAdv and its collection.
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

        /// <summary>How Sort orders the child nodes by their text.</summary>
        public SortOrder SortOrder { get; set; }

        public void Sort()
        {
            if (SortOrder == SortOrder.None) return;
            var children = new System.Collections.Generic.List<TreeNodeAdv>();
            foreach (TreeNodeAdv child in Nodes) children.Add(child);
            children.Sort((a, b) => string.Compare(a.Text, b.Text, System.StringComparison.CurrentCulture) * (SortOrder == SortOrder.Descending ? -1 : 1));
            Nodes.Clear();
            foreach (TreeNodeAdv child in children) Nodes.Add(child);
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

        /// <summary>Moves the node (with its children) just before (Previous) or after (Next) another node, or to the end of its children (Child).</summary>
        public void Move(TreeNodeAdv target, NodePositions position)
        {
            Remove();
            if (position == NodePositions.Child)
            {
                target.Nodes.Add(this);
                return;
            }
            var siblings = ((TreeNode)target).Parent?.Nodes ?? ((TreeNode)target).TreeView.Nodes;
            siblings.Insert(target.Index + (position == NodePositions.Next ? 1 : 0), this);
        }

        /// <summary>A node of a MultiColumnTreeView, one sub-item a column.</summary>
        public TreeNodeAdv(MultiColumnTreeView.TreeNodeAdvSubItem[] subItems) : this()
        {
            SubItems = subItems;
        }

        public MultiColumnTreeView.TreeNodeAdvSubItem[] SubItems { get; } = new MultiColumnTreeView.TreeNodeAdvSubItem[0];

        public new TreeNodeAdvCollection Nodes { get; }

        /// <summary>Nodes at the top of a tree have the tree's Root as parent; a node in no tree has none.</summary>
        public new TreeNodeAdv Parent => base.Parent as TreeNodeAdv ?? (TreeView as TreeViewAdv)?.Root;

        public CheckState CheckState => Checked ? CheckState.Checked : CheckState.Unchecked;

        public bool HasChildren => Nodes.Count > 0;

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

    /// <summary>The child nodes of a TreeViewAdv or TreeNodeAdv, typed as TreeNodeAdv.</summary>
    public class TreeNodeAdvCollection : IEnumerable
    {
        private readonly TreeNodeCollection nodes;

        internal TreeNodeAdvCollection(TreeNodeCollection nodes)
        {
            this.nodes = nodes;
        }

        public TreeNodeAdv this[int index] => (TreeNodeAdv)nodes[index];

        public int Count => nodes.Count;

        public int Add(TreeNodeAdv node) => nodes.Add(node);

        public void AddRange(TreeNodeAdv[] nodes) => this.nodes.AddRange(nodes);

        public void Clear() => nodes.Clear();

        public void Insert(int index, TreeNodeAdv node) => nodes.Insert(index, node);

        /// <summary>Orders these nodes by their text.</summary>
        public void Sort(SortOrder order)
        {
            if (order == SortOrder.None) return;
            var children = new System.Collections.Generic.List<TreeNodeAdv>();
            foreach (TreeNodeAdv child in nodes) children.Add(child);
            children.Sort((a, b) => string.Compare(a.Text, b.Text, System.StringComparison.CurrentCulture) * (order == SortOrder.Descending ? -1 : 1));
            nodes.Clear();
            foreach (TreeNodeAdv child in children) nodes.Add(child);
        }

        public IEnumerator GetEnumerator() => nodes.GetEnumerator();
    }
}
