// Stand-in for Aspose.Words: one field of a paragraph (FieldStart, code runs, FieldSeparator, result,
// FieldEnd) as mail merge and UpdateFields find it; Type is the code's first word (MERGEFIELD,
// DOCPROPERTY), Name its first argument without quotes.
using System.Collections.Generic;
using System.Linq;
using System.Text.RegularExpressions;
using Aspose.Words.Fields;

namespace Aspose.Words
{
    internal class Field
    {
        private Field(FieldStart start)
        {
            Start = start;
        }

        public FieldStart Start { get; }
        public FieldSeparator Separator { get; private set; }
        public FieldEnd End { get; private set; }
        public string Type { get; private set; }
        public string Name { get; private set; }

        /// <summary>The complete fields below root in document order, inner fields before the field holding them.</summary>
        public static List<Field> In(CompositeNode root)
        {
            var found = new List<Field>();
            var open = new Stack<Field>();
            var code = new Stack<List<string>>();
            foreach (var node in root.Descendants())
            {
                if (node is FieldStart start)
                {
                    open.Push(new Field(start));
                    code.Push(new List<string>());
                }
                else if (open.Count == 0)
                    continue;
                else if (node is Run run && open.Peek().Separator == null)
                    code.Peek().Add(run.Text);
                else if (node is FieldSeparator separator)
                    open.Peek().Separator = separator;
                else if (node is FieldEnd end)
                {
                    var field = open.Pop();
                    field.End = end;
                    var match = Regex.Match(string.Concat(code.Pop()), "^\\s*(\\S+)\\s*(?:\"([^\"]*)\"|(\\S+))?");
                    field.Type = match.Groups[1].Value.ToUpperInvariant();
                    field.Name = match.Groups[2].Success ? match.Groups[2].Value : match.Groups[3].Value;
                    if (field.Start.ParentNode == end.ParentNode)
                        found.Add(field);
                }
            }
            return found;
        }

        /// <summary>Puts text in place of the field's result, formatted as the result's first run was.</summary>
        public void SetResult(Document document, string text)
        {
            var result = new Run(document, text);
            result.Format.AddRange(ResultFormat());
            if (Separator == null)
            {
                Separator = new FieldSeparator(document);
                End.ParentNode.InsertBefore(Separator, End);
            }
            while (Separator.NextSibling != End)
                Separator.NextSibling.Remove();
            End.ParentNode.InsertBefore(result, End);
        }

        /// <summary>Puts the node (none when null) in place of the whole field.</summary>
        public void Replace(Node node)
        {
            var parent = Start.ParentNode;
            if (node != null)
                parent.InsertBefore(node, Start);
            while (Start.NextSibling != End)
                Start.NextSibling.Remove();
            Start.Remove();
            End.Remove();
        }

        /// <summary>The formatting of the first run of the result, else of the code.</summary>
        public IEnumerable<DocumentFormat.OpenXml.OpenXmlElement> ResultFormat()
        {
            var runs = new List<Run>();
            for (var node = (Separator ?? (Node)Start).NextSibling; node != null && node != End; node = node.NextSibling)
                if (node is Run run) runs.Add(run);
            if (runs.Count == 0 && Start.NextSibling is Run codeRun) runs.Add(codeRun);
            return runs.Take(1).SelectMany(r => r.Format).Select(e => e.CloneNode(true)).ToList();
        }
    }
}
