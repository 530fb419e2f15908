// Stand-in for Aspose.Words: nodes found by SelectNodes.
using System.Collections.Generic;

namespace Aspose.Words
{
    public class NodeList : NodeCollection
    {
        internal NodeList(IEnumerable<Node> nodes) : base(nodes)
        {
        }
    }
}
