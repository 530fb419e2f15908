// Stand-in for Aspose.Words: a paragraph: runs, field characters and inline pictures.
namespace Aspose.Words
{
    public class Paragraph : CompositeNode
    {
        public Paragraph(Document document) : base(document)
        {
        }

        public override NodeType NodeType => NodeType.Paragraph;

        public override string GetText() => base.GetText() + "\r";
    }
}
