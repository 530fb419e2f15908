// Stand-in for Aspose.Words: the rows of a table, in order.
using System.Linq;

namespace Aspose.Words.Tables
{
    public class RowCollection
    {
        private readonly Table table;

        internal RowCollection(Table table)
        {
            this.table = table;
        }

        public Node[] ToArray() => table.Children.OfType<Row>().ToArray<Node>();
    }
}
