// Stand-in for Aspose.Words: a named bookmark: its BookmarkStart and the BookmarkEnd of the same name
// after it. Remove takes the bookmark out and leaves its content.
namespace Aspose.Words
{
    public class Bookmark
    {
        internal Bookmark(BookmarkStart start, BookmarkEnd end)
        {
            BookmarkStart = start;
            BookmarkEnd = end;
        }

        public BookmarkStart BookmarkStart { get; }

        public BookmarkEnd BookmarkEnd { get; }

        public string Name
        {
            get => BookmarkStart.Name;
            set
            {
                BookmarkStart.Name = value;
                BookmarkEnd.Name = value;
            }
        }

        /// <summary>The text of the nodes from the start to the end.</summary>
        public string Text
        {
            get
            {
                var text = new System.Text.StringBuilder();
                for (var node = BookmarkStart.NextPreOrder(BookmarkStart.Document); node != null && node != BookmarkEnd; node = node.NextPreOrder(BookmarkStart.Document))
                    if (!node.IsComposite)
                        text.Append(node.GetText());
                return text.ToString();
            }
        }

        public void Remove()
        {
            BookmarkStart.Remove();
            BookmarkEnd.Remove();
        }
    }
}
