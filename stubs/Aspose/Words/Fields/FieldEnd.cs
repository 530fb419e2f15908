// Stand-in for Aspose.Words: the end of a field.
namespace Aspose.Words.Fields
{
    public class FieldEnd : Node
    {
        public FieldEnd(Document document) : base(document)
        {
        }

        public override NodeType NodeType => NodeType.FieldEnd;

        public override string GetText() => "\u0015";
    }
}
