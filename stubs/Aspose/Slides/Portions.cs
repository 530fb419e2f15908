// Stand-in for Aspose.Slides (old API): the text runs of a paragraph.
using System.Collections;
using System.Linq;
using A = DocumentFormat.OpenXml.Drawing;

namespace Aspose.Slides
{
    public class Portions : IEnumerable
    {
        private readonly A.Paragraph paragraph;

        internal Portions(A.Paragraph paragraph)
        {
            this.paragraph = paragraph;
        }

        public int Count => paragraph.Elements<A.Run>().Count();

        public Portion this[int index] => new Portion(paragraph.Elements<A.Run>().ElementAt(index));

        public void Clear()
        {
            foreach (var run in paragraph.Elements<A.Run>().ToList())
                run.Remove();
        }

        /// <summary>Adds the run at the end of the paragraph, before its end-of-paragraph formatting.</summary>
        public void Add(Portion portion)
        {
            var end = paragraph.GetFirstChild<A.EndParagraphRunProperties>();
            if (end != null)
                paragraph.InsertBefore(portion.Element, end);
            else
                paragraph.AppendChild(portion.Element);
        }

        public IEnumerator GetEnumerator() => paragraph.Elements<A.Run>().Select(r => new Portion(r)).ToList().GetEnumerator();
    }
}
