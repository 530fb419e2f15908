// Stand-in for Aspose.Words: mail merge of MERGEFIELD fields. A field takes the value of the data field
// of its name (names match whatever their case) as text; an "Image:Name" field raises MergeImageField
// and takes the picture the handler gives. ExecuteWithRegions repeats the region between the fields
// "TableStart:Table" and "TableEnd:Table" once for each row of the table: the table row holding both
// when they are in one, else the paragraphs and tables from the start's to the end's.
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using Aspose.Words.Drawing;
using Aspose.Words.Tables;

namespace Aspose.Words.Reporting
{
    public class MailMerge
    {
        private readonly Document document;

        internal MailMerge(Document document)
        {
            this.document = document;
        }

        public event MergeImageFieldEventHandler MergeImageField;

        public void Execute(string[] fieldNames, object[] values)
        {
            Merge(document, name =>
            {
                int index = Array.FindIndex(fieldNames, n => string.Equals(n, name, StringComparison.OrdinalIgnoreCase));
                return index < 0 ? null : Tuple.Create(values[index]);
            });
        }

        /// <summary>Each table of the data set in turn, as ExecuteWithRegions(DataTable).</summary>
        public void ExecuteWithRegions(DataSet dataSet)
        {
            foreach (DataTable table in dataSet.Tables)
                ExecuteWithRegions(table);
        }

        public void ExecuteWithRegions(DataTable table)
        {
            var fields = Field.In(document).Where(f => f.Type == "MERGEFIELD").ToList();
            string startName = "TableStart:" + table.TableName, endName = "TableEnd:" + table.TableName;
            var start = fields.FirstOrDefault(f => string.Equals(f.Name, startName, StringComparison.OrdinalIgnoreCase));
            var end = fields.FirstOrDefault(f => string.Equals(f.Name, endName, StringComparison.OrdinalIgnoreCase));
            if (start == null || end == null)
                return;

            var region = RegionNodes(start.Start, end.End);
            foreach (DataRow row in table.Rows)
            {
                foreach (var copy in region.Select(n => n.Clone(true)).ToList())
                {
                    region[0].ParentNode.InsertBefore(copy, region[0]);
                    if (copy is CompositeNode composite)
                        Merge(composite, name =>
                            string.Equals(name, startName, StringComparison.OrdinalIgnoreCase) || string.Equals(name, endName, StringComparison.OrdinalIgnoreCase)
                                ? Tuple.Create((object)null)
                                : table.Columns.Contains(name) ? Tuple.Create(row[name]) : null);
                }
            }
            foreach (var node in region)
                node.Remove();
        }

        /// <summary>Replaces each merge field below root whose value lookup finds (a null lookup leaves it).</summary>
        private void Merge(CompositeNode root, Func<string, Tuple<object>> lookup)
        {
            foreach (var field in Field.In(root).Where(f => f.Type == "MERGEFIELD"))
            {
                bool image = field.Name.StartsWith("Image:", StringComparison.OrdinalIgnoreCase);
                var name = image ? field.Name.Substring("Image:".Length) : field.Name;
                var value = lookup(name);
                if (value == null)
                    continue;
                if (image)
                {
                    var e = new MergeImageFieldEventArgs(document, name, value.Item1);
                    MergeImageField?.Invoke(this, e);
                    Shape shape = null;
                    if (e.Image != null)
                    {
                        shape = new Shape(document);
                        shape.SetImage(e.Image);
                    }
                    field.Replace(shape);
                }
                else if (value.Item1 == null)
                    field.Replace(null);
                else
                {
                    var run = new Run(document, Convert.ToString(value.Item1));
                    run.Format.AddRange(field.ResultFormat());
                    field.Replace(run);
                }
            }
        }

        private static List<Node> RegionNodes(Node start, Node end)
        {
            var row = Ancestors(start).OfType<Row>().FirstOrDefault();
            if (row != null && Ancestors(end).Contains(row))
                return new List<Node> { row };
            var startPath = new[] { start }.Concat(Ancestors(start)).ToList();
            Node last = end;
            while (!startPath.Contains(last.ParentNode))
                last = last.ParentNode;
            var first = startPath[startPath.IndexOf(last.ParentNode) - 1];
            var nodes = new List<Node> { first };
            while (nodes[nodes.Count - 1] != last)
                nodes.Add(nodes[nodes.Count - 1].NextSibling);
            return nodes;
        }

        private static IEnumerable<CompositeNode> Ancestors(Node node)
        {
            for (var parent = node.ParentNode; parent != null; parent = parent.ParentNode)
                yield return parent;
        }
    }
}
