// Stand-in for Syncfusion Windows Forms Tools (Syncfusion.Windows.Forms.Tools): the child nodes of a tree or node.
using System.Collections;
using System.Windows.Forms;
using Syncfusion.Collections;

namespace Syncfusion.Windows.Forms.Tools
{
    /// <summary>The child nodes of a TreeViewAdv or TreeNodeAdv, typed as TreeNodeAdv; a view of the tree's own nodes.</summary>
    public class TreeNodeAdvCollection : ArrayListExt
    {
        private readonly TreeNodeCollection nodes;

        internal TreeNodeAdvCollection(TreeNodeCollection nodes)
        {
            this.nodes = nodes;
        }

        public new TreeNodeAdv this[int index] => (TreeNodeAdv)nodes[index];

        public override int Count => nodes.Count;

        public int Add(TreeNodeAdv node) => nodes.Add(node);

        public void AddRange(TreeNodeAdv[] nodes) => this.nodes.AddRange(nodes);

        public void Insert(int index, TreeNodeAdv node) => nodes.Insert(index, node);

        public void Remove(TreeNodeAdv node) => nodes.Remove(node);

        public override void RemoveAt(int index) => nodes.RemoveAt(index);

        public int IndexOf(TreeNodeAdv node) => nodes.IndexOf(node);

        public bool Contains(TreeNodeAdv node) => nodes.Contains(node);

        public override void Clear() => nodes.Clear();

        public override IEnumerator GetEnumerator() => nodes.GetEnumerator();
    }
}
