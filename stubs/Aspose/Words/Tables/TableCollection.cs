// Stand-in for Aspose.Words: the tables of a body, in document order.
using System.Linq;

namespace Aspose.Words.Tables
{
    public class TableCollection
    {
        private readonly CompositeNode parent;

        internal TableCollection(CompositeNode parent)
        {
            this.parent = parent;
        }

        public Table this[int index] => parent.Children.OfType<Table>().ElementAt(index);
    }
}
