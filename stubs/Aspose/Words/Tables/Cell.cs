// Stand-in for Aspose.Words: a cell of a table row, holding paragraphs and tables.
namespace Aspose.Words.Tables
{
    public class Cell : CompositeNode
    {
        public Cell(Document document) : base(document)
        {
        }

        public override NodeType NodeType => NodeType.Cell;
    }
}
