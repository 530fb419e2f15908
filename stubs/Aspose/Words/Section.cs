// Stand-in for Aspose.Words: a section of a document (its page set-up is in Format) holding a Body.
using System.Linq;

namespace Aspose.Words
{
    public class Section : CompositeNode
    {
        public Section(Document document) : base(document)
        {
        }

        public override NodeType NodeType => NodeType.Section;

        public Body Body => (Body)FirstChild;

        /// <summary>Adds copies of the paragraphs and tables of the other section's body at the end of this one's.</summary>
        public void AppendContent(Section sourceSection)
        {
            foreach (var block in sourceSection.Body.Children.ToList())
                Body.AppendChild(Document.ImportNode(block, true));
        }
    }
}
