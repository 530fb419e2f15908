// Stand-in for Aspose.Words: the nodes GetChildNodes found.
using System.Collections;
using System.Collections.Generic;
using System.Linq;

namespace Aspose.Words
{
    public class NodeCollection : IEnumerable<Node>
    {
        private readonly List<Node> nodes;

        internal NodeCollection(IEnumerable<Node> nodes)
        {
            // A fixed snapshot, whereas Aspose.Words' NodeCollection is live.
            this.nodes = nodes.ToList();
        }

        public int Count => nodes.Count;

        public Node this[int index] => nodes[index];

        public IEnumerator<Node> GetEnumerator() => nodes.GetEnumerator();

        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
    }
}
