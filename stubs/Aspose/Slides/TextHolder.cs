// Stand-in for Aspose.Slides (old API): the text of a placeholder shape.
namespace Aspose.Slides
{
    public class TextHolder
    {
        internal TextHolder(Paragraphs paragraphs)
        {
            Paragraphs = paragraphs;
        }

        public Paragraphs Paragraphs { get; }
    }
}
