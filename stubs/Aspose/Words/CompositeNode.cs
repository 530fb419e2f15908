// Stand-in for Aspose.Words: a node that holds child nodes in order.
using System;
using System.Collections.Generic;
using System.Linq;

namespace Aspose.Words
{
    public abstract class CompositeNode : Node
    {
        private List<Node> children = new List<Node>();

        protected CompositeNode(Document document) : base(document)
        {
        }

        internal IReadOnlyList<Node> Children => children;

        public Node FirstChild => children.FirstOrDefault();

        public Node LastChild => children.LastOrDefault();

        public override bool IsComposite => true;

        public bool HasChildNodes => children.Count > 0;

        /// <summary>The children (all descendants when isDeep) of that type, in document order.</summary>
        public NodeCollection GetChildNodes(NodeType nodeType, bool isDeep) =>
            new NodeCollection((isDeep ? Descendants() : children).Where(n => n.NodeType == nodeType));

        public Node AppendChild(Node node) => InsertAt(children.Count, node);

        public Node InsertBefore(Node node, Node refNode) => InsertAt(refNode == null ? children.Count : IndexOf(refNode), node);

        public Node RemoveChild(Node node)
        {
            children.RemoveAt(IndexOf(node));
            node.ParentNode = null;
            return node;
        }

        /// <summary>Only the form "//NodeType" is understood: every node of that type below this one.</summary>
        public NodeList SelectNodes(string xpath)
        {
            // Any other expression throws NotSupportedException in this stub, while Aspose.Words
            // evaluates general XPath expressions over the node tree.
            if (!xpath.StartsWith("//"))
                throw new NotSupportedException(xpath);
            return new NodeList(Descendants().Where(n => n.NodeType.ToString() == xpath.Substring(2)));
        }

        internal IEnumerable<Node> Descendants()
        {
            foreach (var child in children)
            {
                yield return child;
                if (child is CompositeNode composite)
                    foreach (var node in composite.Descendants())
                        yield return node;
            }
        }

        public override string GetText() => string.Concat(children.Select(c => c.GetText()));

        public override Node Clone(bool isCloneChildren)
        {
            var copy = (CompositeNode)base.Clone(isCloneChildren);
            copy.children = new List<Node>();
            if (isCloneChildren)
                foreach (var child in children)
                    copy.AppendChild(child.Clone(true));
            return copy;
        }

        internal Node Sibling(Node node, int offset)
        {
            int index = IndexOf(node) + offset;
            return index >= 0 && index < children.Count ? children[index] : null;
        }

        private int IndexOf(Node node)
        {
            int index = children.IndexOf(node);
            if (index < 0)
                throw new ArgumentException("The node is not a child of this node.");
            return index;
        }

        private Node InsertAt(int index, Node node)
        {
            // A node created by another document is taken in without any check here, whereas
            // Aspose.Words throws ArgumentException unless the node belongs to this node's
            // document, for example after ImportNode.
            node.ParentNode?.RemoveChild(node);
            children.Insert(index, node);
            node.ParentNode = this;
            return node;
        }
    }
}
