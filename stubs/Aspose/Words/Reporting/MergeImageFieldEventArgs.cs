// Stand-in for Aspose.Words: an "Image:Name" merge field being merged; the handler sets Image to the
// picture that takes the field's place (none when left null).
using System.Drawing;

namespace Aspose.Words.Reporting
{
    public class MergeImageFieldEventArgs
    {
        internal MergeImageFieldEventArgs(Document document, string fieldName, object fieldValue)
        {
            Document = document;
            FieldName = fieldName;
            FieldValue = fieldValue;
        }

        public Document Document { get; }

        public string FieldName { get; }

        public object FieldValue { get; }

        public Image Image { get; set; }
    }
}
