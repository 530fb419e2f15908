// Stand-in for Aspose.Words: a row of a table, holding cells.
namespace Aspose.Words.Tables
{
    public class Row : CompositeNode
    {
        public Row(Document document) : base(document)
        {
        }

        public override NodeType NodeType => NodeType.Row;
    }
}
