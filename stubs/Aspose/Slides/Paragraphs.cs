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

        public void RemoveAt(int index)
        {
            body.Elements<A.Paragraph>().ElementAt(index).Remove();
        }

        public IEnumerator GetEnumerator() => body.Elements<A.Paragraph>().Select(p => new Paragraph(p)).ToList().GetEnumerator();
    }
}
