// Stand-in for Aspose.Words: a run of text with one formatting. A line break in Text is "\v", a page
// break "\f".
namespace Aspose.Words
{
    public class Run : Node
    {
        public Run(Document document, string text) : base(document)
        {
            Text = text;
        }

        public override NodeType NodeType => NodeType.Run;

        public string Text { get; set; }

        public override string GetText() => Text;
    }
}
