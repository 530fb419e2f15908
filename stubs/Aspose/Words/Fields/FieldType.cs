// Stand-in for Aspose.Words: the kinds of field the stand-in tells apart, by the field code's first word.
namespace Aspose.Words.Fields
{
    public enum FieldType
    {
        FieldNone = 0,
        FieldTOC = 13,
        FieldMergeField = 59,
        FieldDocProperty = 85,
    }
}
