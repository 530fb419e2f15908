// Stand-in for Aspose.Words: a section of a document (its page set-up is in Format) holding a Body.
namespace Aspose.Words
{
    public class Section : CompositeNode
    {
        public Section(Document document) : base(document)
        {
        }

        public override NodeType NodeType => NodeType.Section;

        public Body Body => (Body)FirstChild;
    }
}
