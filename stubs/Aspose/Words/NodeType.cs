// Stand-in for Aspose.Words: the kinds of node in a document tree.
namespace Aspose.Words
{
    public enum NodeType
    {
        Document,
        Section,
        Body,
        Paragraph,
        Run,
        FieldStart,
        FieldSeparator,
        FieldEnd,
        Table,
        Row,
        Cell,
        Shape,
        BookmarkStart,
        BookmarkEnd,
    }
}
