// Stand-in for Aspose.Words: the sections of a document, in order.
using System.Collections;
using System.Collections.Generic;
using System.Linq;

namespace Aspose.Words
{
    public class SectionCollection : IEnumerable<Section>
    {
        private readonly List<Section> sections;

        internal SectionCollection(Document document)
        {
            sections = document.Children.OfType<Section>().ToList();
        }

        public int Count => sections.Count;

        public Section this[int index] => sections[index];

        public IEnumerator<Section> GetEnumerator() => sections.GetEnumerator();

        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
    }
}
