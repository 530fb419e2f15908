// Stand-in for Aspose.Words: where a bookmark begins (w:bookmarkStart in a paragraph).
namespace Aspose.Words
{
    public class BookmarkStart : Node
    {
        public BookmarkStart(Document document, string name) : base(document)
        {
            Name = name;
        }

        public override NodeType NodeType => NodeType.BookmarkStart;

        public string Name { get; set; }

        public Bookmark Bookmark => Document.Range.Bookmarks[Name];
    }
}
