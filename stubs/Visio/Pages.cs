// Stand-in for Visio's Pages.
using System.Collections.Generic;

namespace Microsoft.Office.Interop.Visio
{
    /// <summary>
    /// Pages are found only by number here; Visio also finds them by name.
    /// </summary>
    public class Pages
    {
        readonly Document document;
        internal readonly List<Page> All = new List<Page>();

        internal Pages(Document document) { this.document = document; }

        /// <summary>One-based, as in Visio.</summary>
        public Page this[int index] { get { return All[index - 1]; } }

        public Page Add()
        {
            var page = new Page(document) { Name = "Page-" + (All.Count + 1) };
            All.Add(page);
            return page;
        }
    }
}
