// Stand-in for Aspose.Words: the sections of a document, in order.
namespace Aspose.Words
{
    public class SectionCollection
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
    }
}
