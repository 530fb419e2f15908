// Stand-in for Aspose.Words: the part of a document a node covers (a document all of it, a field start
// its field): its bookmarks and its fields. UpdateFields shows in each DOCPROPERTY field the custom
// property it names and in each TOC field the headings (styles Heading1 to Heading3) one to a line.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using Aspose.Words.Fields;
using W = DocumentFormat.OpenXml.Wordprocessing;

namespace Aspose.Words
{
    public class Range
    {
        private readonly Node node;

        internal Range(Node node)
        {
            this.node = node;
        }

        public BookmarkCollection Bookmarks => new BookmarkCollection(node);

        public string Text => node.GetText();

        public void UpdateFields()
        {
            var document = node.Document;
            var inRange = node is CompositeNode composite ? new HashSet<Node>(composite.Descendants()) : new HashSet<Node> { node };
            foreach (var field in Field.In(document).Where(f => inRange.Contains(f.Start)).ToList())
            {
                // Only DOCPROPERTY fields naming a custom property and TOC fields change here;
                // Aspose.Words also updates other field kinds and built-in properties.
                if (field.Type == "DOCPROPERTY" && document.CustomDocumentProperties[field.Name] is Properties.DocumentProperty property)
                    field.SetResult(document, property.ToString());
                else if (field.Type == "TOC")
                    field.SetResult(document, string.Join("\v", Headings(document)));
            }
        }

        internal static FieldType TypeOf(FieldStart start)
        {
            var field = Field.In(start.ParentNode).FirstOrDefault(f => f.Start == start);
            switch (field?.Type)
            {
                case "TOC": return FieldType.FieldTOC;
                case "MERGEFIELD": return FieldType.FieldMergeField;
                case "DOCPROPERTY": return FieldType.FieldDocProperty;
                default: return FieldType.FieldNone;
            }
        }

        /// <summary>
        /// Gives bare heading text and ignores the TOC field's switches, whereas Aspose.Words
        /// builds entries with page numbers.
        /// </summary>
        private static IEnumerable<string> Headings(Document document)
        {
            foreach (var paragraph in document.Descendants().OfType<Paragraph>())
            {
                var style = paragraph.Format.OfType<W.ParagraphProperties>().FirstOrDefault()?.ParagraphStyleId?.Val?.Value ?? string.Empty;
                if (!new[] { "Heading1", "Heading2", "Heading3" }.Contains(style, StringComparer.OrdinalIgnoreCase))
                    continue;
                var text = new StringBuilder();
                var inCode = new Stack<bool>();
                foreach (var child in paragraph.Children)
                {
                    if (child is FieldStart) inCode.Push(true);
                    else if (child is FieldSeparator && inCode.Count > 0) { inCode.Pop(); inCode.Push(false); }
                    else if (child is FieldEnd && inCode.Count > 0) inCode.Pop();
                    else if (child is Run run && !(inCode.Count > 0 && inCode.Peek())) text.Append(run.Text);
                }
                if (text.Length > 0)
                    yield return text.ToString();
            }
        }
    }
}
