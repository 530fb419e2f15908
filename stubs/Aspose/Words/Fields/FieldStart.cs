// Stand-in for Aspose.Words: the start of a field: the field code follows as runs up to the FieldSeparator, then its result up to the FieldEnd.
namespace Aspose.Words.Fields
{
    public class FieldStart : Node
    {
        public FieldStart(Document document) : base(document)
        {
        }

        public override NodeType NodeType => NodeType.FieldStart;

        public override string GetText() => "\u0013";
    }
}
