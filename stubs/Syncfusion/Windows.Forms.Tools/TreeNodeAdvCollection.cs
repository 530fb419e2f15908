// Stand-in for Syncfusion Windows Forms Tools (Syncfusion.Windows.Forms.Tools): the child nodes of a tree or node.
using System.Collections;
using System.Windows.Forms;
using Syncfusion.Collections;

namespace Syncfusion.Windows.Forms.Tools
{
    /// <summary>
    /// The child nodes of a TreeViewAdv or TreeNodeAdv, typed as TreeNodeAdv: a view of the tree's own
    /// nodes. Made with New, it is a plain list of nodes that stay where they are.
    /// </summary>
    public class TreeNodeAdvCollection : ArrayListExt
    {
        private readonly TreeNodeCollection nodes;

        public TreeNodeAdvCollection()
        {
        }

        internal TreeNodeAdvCollection(TreeNodeCollection nodes)
        {
            this.nodes = nodes;
        }

        public new TreeNodeAdv this[int index] => (TreeNodeAdv)(nodes == null ? base[index] : nodes[index]);

        public override int Count => nodes == null ? base.Count : nodes.Count;

        public int Add(TreeNodeAdv node) => nodes == null ? base.Add(node) : nodes.Add(node);

        public void AddRange(TreeNodeAdv[] nodes)
        {
            if (this.nodes == null) base.AddRange(nodes);
            else this.nodes.AddRange(nodes);
        }

        public void Insert(int index, TreeNodeAdv node)
        {
            if (nodes == null) base.Insert(index, node);
            else nodes.Insert(index, node);
        }

        public void Remove(TreeNodeAdv node)
        {
            if (nodes == null) base.Remove(node);
            else nodes.Remove(node);
        }

        public int IndexOf(TreeNodeAdv node) => nodes == null ? base.IndexOf(node) : nodes.IndexOf(node);

        public override void Clear()
        {
            if (nodes == null) base.Clear();
            else nodes.Clear();
        }

        /// <summary>Orders these nodes by their text.</summary>
        public void Sort(SortOrder order)
        {
            if (order == SortOrder.None) return;
            var children = new System.Collections.Generic.List<TreeNodeAdv>();
            foreach (TreeNodeAdv child in this) children.Add(child);
            children.Sort((a, b) => string.Compare(a.Text, b.Text, System.StringComparison.CurrentCulture) * (order == SortOrder.Descending ? -1 : 1));
            Clear();
            foreach (TreeNodeAdv child in children) Add(child);
        }

        public override IEnumerator GetEnumerator() => nodes == null ? base.GetEnumerator() : nodes.GetEnumerator();
    }
}
