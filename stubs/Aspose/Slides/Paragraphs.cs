// Stand-in for Aspose.Slides (old API): the paragraphs of a text frame.
using System.Collections;
using System.Linq;
using DocumentFormat.OpenXml;
using A = DocumentFormat.OpenXml.Drawing;

namespace Aspose.Slides
{
    public class Paragraphs : IEnumerable
    {
        private readonly OpenXmlCompositeElement body;

        internal Paragraphs(OpenXmlCompositeElement body)
        {
            this.body = body;
        }

        public int Count => body.Elements<A.Paragraph>().Count();

        public Paragraph this[int index] => new Paragraph(body.Elements<A.Paragraph>().ElementAt(index));

        public void Add(Paragraph paragraph)
        {
            body.AppendChild(paragraph.Element);
        }

        /// <summary>Puts the paragraph at index, moving the one there and those after it down; at Count it adds it at the end.</summary>
        public void Insert(int index, Paragraph paragraph)
        {
            if (index < Count)
                body.InsertBefore(paragraph.Element, body.Elements<A.Paragraph>().ElementAt(index));
            else
                Add(paragraph);
        }

        public void RemoveAt(int index)
        {
            body.Elements<A.Paragraph>().ElementAt(index).Remove();
        }

        public IEnumerator GetEnumerator() => body.Elements<A.Paragraph>().Select(p => new Paragraph(p)).ToList().GetEnumerator();
    }
}
