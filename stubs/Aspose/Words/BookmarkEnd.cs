// Stand-in for Aspose.Words: where a bookmark ends (w:bookmarkEnd in a paragraph).
namespace Aspose.Words
{
    public class BookmarkEnd : Node
    {
        public BookmarkEnd(Document document, string name) : base(document)
        {
            Name = name;
        }

        public override NodeType NodeType => NodeType.BookmarkEnd;

        public string Name { get; set; }
    }
}
