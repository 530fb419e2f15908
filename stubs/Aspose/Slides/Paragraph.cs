// Stand-in for Aspose.Slides (old API): a paragraph of a text frame; Depth is its outline level.
using System.Linq;
using A = DocumentFormat.OpenXml.Drawing;

namespace Aspose.Slides
{
    public class Paragraph
    {
        internal Paragraph(A.Paragraph element)
        {
            Element = element;
        }

        /// <summary>A copy of the paragraph, formatting and portions, in no text frame yet.</summary>
        public Paragraph(Paragraph paragraph)
        {
            Element = (A.Paragraph)paragraph.Element.CloneNode(true);
        }

        internal A.Paragraph Element { get; }

        public Portions Portions => new Portions(Element);

        public short Depth
        {
            get => (short)(Element.ParagraphProperties?.Level?.Value ?? 0);
            set
            {
                if (Element.ParagraphProperties == null)
                    Element.PrependChild(new A.ParagraphProperties());
                Element.ParagraphProperties.Level = value;
            }
        }

        internal string Text => string.Concat(Portions.Cast<Portion>().Select(p => p.Text));
    }
}
