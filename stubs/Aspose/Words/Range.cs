// Stand-in for Aspose.Words: the text of a document as one range, through which its fields are refreshed.
namespace Aspose.Words
{
    public class Range
    {
        private readonly Document document;

        internal Range(Document document)
        {
            this.document = document;
        }

        public void UpdateFields() => document.UpdateFields();
    }
}
