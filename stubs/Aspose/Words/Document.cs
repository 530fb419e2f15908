// Stand-in for Aspose.Words: a document read from a Word Open XML package (DocumentFormat.OpenXml)
// whatever the file's extension: sections, paragraphs, runs, fields, tables and pictures, and its custom
// properties; sections imported from other documents join it with their own formatting. Save writes the
// package back with the same styles and settings; SaveToPdf, PageCount and RenderToScale lay the text out
// in pages of the sections' size.
using System.Drawing;
using System.IO;
using Aspose.Words.Properties;
using Aspose.Words.Rendering;
using Aspose.Words.Reporting;

namespace Aspose.Words
{
    public class Document : CompositeNode
    {
        private readonly byte[] package;

        public Document(string fileName) : base(null)
        {
            Document = this;
            MailMerge = new MailMerge(this);
            package = File.ReadAllBytes(fileName);
            OriginalFileName = fileName;
            Docx.Read(this, package);
        }

        public override NodeType NodeType => NodeType.Document;

        public MailMerge MailMerge { get; }

        public CustomDocumentProperties CustomDocumentProperties { get; } = new CustomDocumentProperties();

        /// <summary>The path the document was opened from.</summary>
        public string OriginalFileName { get; }

        public Section FirstSection => (Section)FirstChild;

        public Section LastSection => (Section)LastChild;

        public SectionCollection Sections => new SectionCollection(this);

        /// <summary>A copy of a node of another document (with its children when isImportChildren), belonging to this one and in no parent yet.</summary>
        public Node ImportNode(Node srcNode, bool isImportChildren) => ImportNode(srcNode, isImportChildren, ImportFormatMode.UseDestinationStyles);

        public Node ImportNode(Node srcNode, bool isImportChildren, ImportFormatMode importFormatMode)
        {
            var copy = srcNode.Clone(isImportChildren);
            copy.Document = this;
            if (copy is CompositeNode composite)
                foreach (var node in composite.Descendants())
                    node.Document = this;
            return copy;
        }

        public int PageCount => DocumentLayout.Pages(this).Count;

        /// <summary>Shows in each DOCPROPERTY field the value of the custom property it names (and in a TOC field the headings, see Range).</summary>
        public void UpdateFields() => Range.UpdateFields();

        public void Save(string fileName)
        {
            File.WriteAllBytes(fileName, Docx.Write(this, package));
        }

        public void SaveToPdf(string fileName)
        {
            PageWriter.WritePdf(DocumentLayout.Pages(this), fileName);
        }

        public PageInfo GetPageInfo(int pageIndex) => new PageInfo(DocumentLayout.Pages(this)[pageIndex].Size);

        /// <summary>
        /// Draws the page (0-based) with its top left corner at (x, y), both in points, scale 1 drawing it
        /// at its real size; returns the page's size in points.
        /// </summary>
        public SizeF RenderToScale(int pageIndex, Graphics graphics, float x, float y, float scale)
        {
            var page = DocumentLayout.Pages(this)[pageIndex];
            var state = graphics.Save();
            graphics.PageUnit = GraphicsUnit.Point;
            graphics.TranslateTransform(x, y);
            graphics.ScaleTransform(scale, scale);
            PageWriter.Draw(page, graphics);
            graphics.Restore(state);
            return page.Size;
        }
    }
}
