// Stand-in for Aspose.Words: a table of rows.
namespace Aspose.Words.Tables
{
    public class Table : CompositeNode
    {
        public Table(Document document) : base(document)
        {
        }

        public override NodeType NodeType => NodeType.Table;

        public RowCollection Rows => new RowCollection(this);
    }
}
