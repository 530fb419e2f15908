// Stand-in for Aspose.Words: the bookmarks whose start lies in a range, in document order, as they
// were when the collection was taken; found by name whatever its case.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;

namespace Aspose.Words
{
    public class BookmarkCollection : IEnumerable<Bookmark>
    {
        private readonly List<Bookmark> bookmarks = new List<Bookmark>();

        internal BookmarkCollection(Node node)
        {
            var all = node.Document.Descendants().ToList();
            var inRange = node is CompositeNode composite ? new HashSet<Node>(composite.Descendants()) : new HashSet<Node> { node };
            foreach (var start in all.OfType<BookmarkStart>().Where(inRange.Contains))
            {
                var end = all.Skip(all.IndexOf(start)).OfType<BookmarkEnd>().FirstOrDefault(e => e.Name == start.Name);
                if (end != null && !bookmarks.Any(b => b.Name == start.Name))
                    bookmarks.Add(new Bookmark(start, end));
            }
        }

        public int Count => bookmarks.Count;

        public Bookmark this[int index] => bookmarks[index];

        /// <summary>Null when there is no bookmark of that name.</summary>
        public Bookmark this[string name] => bookmarks.FirstOrDefault(b => string.Equals(b.Name, name, StringComparison.OrdinalIgnoreCase));

        public IEnumerator<Bookmark> GetEnumerator() => bookmarks.GetEnumerator();

        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
    }
}
