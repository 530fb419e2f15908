// Stand-in for Aspose.Words: the end of a field's code and start of its result.
namespace Aspose.Words.Fields
{
    public class FieldSeparator : Node
    {
        public FieldSeparator(Document document) : base(document)
        {
        }

        public override NodeType NodeType => NodeType.FieldSeparator;

        public override string GetText() => "\u0014";
    }
}
