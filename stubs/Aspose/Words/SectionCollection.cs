// Stand-in for Aspose.Words: the sections of a document, in order.
using System.Collections;
using System.Collections.Generic;
using System.Linq;

namespace Aspose.Words
{
    public class SectionCollection : IEnumerable<Section>
    {
        private readonly Document document;

        internal SectionCollection(Document document)
        {
            this.document = document;
        }

        public int Count => document.Children.Count;

        public Section this[int index] => (Section)document.Children[index];

        public void Add(Node section) => document.AppendChild(section);

        public void RemoveAt(int index) => document.RemoveChild(this[index]);

        /// <summary>The sections as they are when enumeration starts.</summary>
        public IEnumerator<Section> GetEnumerator() => document.Children.OfType<Section>().ToList().GetEnumerator();

        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
    }
}
