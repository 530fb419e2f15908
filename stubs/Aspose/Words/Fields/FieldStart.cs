// Stand-in for Aspose.Words: the start of a field: the field code follows as runs up to the FieldSeparator, then its result up to the FieldEnd.
namespace Aspose.Words.Fields
{
    public class FieldStart : Node
    {
        public FieldStart(Document document) : base(document)
        {
        }

        public override NodeType NodeType => NodeType.FieldStart;

        /// <summary>The field's kind, from its code (FieldNone for a code the stand-in does not tell apart).</summary>
        public FieldType FieldType => Range.TypeOf(this);

        public override string GetText() => "\u0013";
    }
}
