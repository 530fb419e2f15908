// Stand-in for Aspose.Slides (old API): a run of text with one formatting.
using A = DocumentFormat.OpenXml.Drawing;

namespace Aspose.Slides
{
    public class Portion
    {
        internal Portion(A.Run element)
        {
            Element = element;
        }

        public Portion(string text)
        {
            Element = new A.Run(new A.Text(text));
        }

        /// <summary>A copy of the run, formatting and text, in no paragraph yet.</summary>
        public Portion(Portion portion)
        {
            Element = (A.Run)portion.Element.CloneNode(true);
        }

        internal A.Run Element { get; }

        public string Text
        {
            get => Element.Text?.Text;
            set
            {
                if (Element.Text == null)
                    Element.AppendChild(new A.Text());
                Element.Text.Text = value ?? string.Empty;
            }
        }

        internal float FontSize => (Element.RunProperties?.FontSize?.Value ?? 1800) / 100f;

        internal bool Bold => Element.RunProperties?.Bold?.Value ?? false;
    }
}
