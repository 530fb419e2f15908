// Stand-in for Aspose.Words: the main text of a section: paragraphs and tables.
using System.Linq;
using Aspose.Words.Tables;

namespace Aspose.Words
{
    public class Body : CompositeNode
    {
        public Body(Document document) : base(document)
        {
        }

        public override NodeType NodeType => NodeType.Body;

        public Paragraph LastParagraph => Children.OfType<Paragraph>().LastOrDefault();

        public TableCollection Tables => new TableCollection(this);
    }
}
