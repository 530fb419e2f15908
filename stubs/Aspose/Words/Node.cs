// Stand-in for Aspose.Words: a node of a document tree (document, section, body, paragraph, run, field
// character, table, row, cell, picture). Format keeps the node's own Open XML formatting elements
// (paragraph, run, table, row, cell or section properties) as read, and writes them back on save.
using System.Collections.Generic;
using System.Linq;
using DocumentFormat.OpenXml;

namespace Aspose.Words
{
    public abstract class Node
    {
        protected Node(Document document)
        {
            Document = document;
        }

        public abstract NodeType NodeType { get; }

        public Document Document { get; internal set; }

        public CompositeNode ParentNode { get; internal set; }

        public Node NextSibling => ParentNode?.Sibling(this, 1);

        public virtual bool IsComposite => false;

        /// <summary>The node's part of the document: its bookmarks and fields.</summary>
        public Range Range => new Range(this);

        /// <summary>The node after this one in document order (first child, else next sibling, else an ancestor's next sibling) within rootNode; null after its last.</summary>
        public Node NextPreOrder(Node rootNode)
        {
            if (this is CompositeNode composite && composite.FirstChild != null)
                return composite.FirstChild;
            for (var node = this; node != null && node != rootNode; node = node.ParentNode)
                if (node.NextSibling != null)
                    return node.NextSibling;
            return null;
        }

        internal List<OpenXmlElement> Format { get; private set; } = new List<OpenXmlElement>();

        public void Remove()
        {
            ParentNode?.RemoveChild(this);
        }

        /// <summary>The node's text; composite nodes join their children's.</summary>
        public virtual string GetText() => string.Empty;

        /// <summary>A copy in no parent, with copies of the children when isCloneChildren.</summary>
        public virtual Node Clone(bool isCloneChildren)
        {
            var copy = (Node)MemberwiseClone();
            copy.ParentNode = null;
            copy.Format = Format.Select(e => e.CloneNode(true)).ToList();
            return copy;
        }
    }
}
