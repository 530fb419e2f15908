// Stand-in for Aspose.Words: reads a Word Open XML package into a Document's nodes and writes them back
// (DocumentFormat.OpenXml). Each node keeps its own formatting elements; text, tabs, breaks, field
// characters and codes, simple fields, bookmarks in paragraphs, tables and inline pictures are read, the
// rest of a paragraph's markup (proofing marks) is dropped. A bookmark name repeated (a mail-merge region
// copied) is written once, at its first start and the end after it.
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;
using Aspose.Words.Drawing;
using Aspose.Words.Fields;
using Aspose.Words.Tables;
using DocumentFormat.OpenXml;
using DocumentFormat.OpenXml.CustomProperties;
using DocumentFormat.OpenXml.Packaging;
using DocumentFormat.OpenXml.VariantTypes;
using A = DocumentFormat.OpenXml.Drawing;
using DW = DocumentFormat.OpenXml.Drawing.Wordprocessing;
using W = DocumentFormat.OpenXml.Wordprocessing;

namespace Aspose.Words
{
    internal static class Docx
    {
        private const float EmuPerPoint = 12700f;

        public static void Read(Document document, byte[] package)
        {
            // Only a Word Open XML package can be opened; a DOC, RTF or other file fails here,
            // while Aspose.Words detects and loads those formats.
            using (var word = WordprocessingDocument.Open(new MemoryStream(package), false))
            {
                // Only the main body becomes nodes, so headers, footers, footnotes and comments
                // are not in the tree, whereas Aspose.Words loads them as nodes; Write leaves
                // those parts in the package as they were.
                var main = word.MainDocumentPart;
                // Each value is taken as its element's text, so a number, date or yes/no property
                // arrives as a string, where Aspose.Words keeps the property's type.
                foreach (var property in word.CustomFilePropertiesPart?.Properties?.Elements<CustomDocumentProperty>() ?? Enumerable.Empty<CustomDocumentProperty>())
                    document.CustomDocumentProperties.Add(property.Name, property.FirstChild?.InnerText);

                var section = NewSection(document);
                foreach (var element in main.Document.Body.ChildElements)
                {
                    if (element is W.SectionProperties last)
                        section.Format.Add(last.CloneNode(true));
                    else if (ReadBlock(document, main, element, section.Body) is W.SectionProperties end)
                    {
                        section.Format.Add(end.CloneNode(true));
                        section = NewSection(document);
                    }
                }
            }
        }

        private static Section NewSection(Document document)
        {
            var section = (Section)document.AppendChild(new Section(document));
            section.AppendChild(new Body(document));
            return section;
        }

        /// <summary>Adds the paragraph or table to into; returns the section properties a paragraph ends a section with.</summary>
        private static W.SectionProperties ReadBlock(Document document, MainDocumentPart main, OpenXmlElement element, CompositeNode into)
        {
            switch (element)
            {
                case W.Paragraph p:
                    var paragraph = (Paragraph)into.AppendChild(new Paragraph(document));
                    var properties = (W.ParagraphProperties)p.ParagraphProperties?.CloneNode(true);
                    var sectionEnd = properties?.SectionProperties;
                    sectionEnd?.Remove();
                    if (properties != null) paragraph.Format.Add(properties);
                    ReadInlines(document, main, p.ChildElements, paragraph);
                    return sectionEnd;
                case W.Table t:
                    var table = (Table)into.AppendChild(new Table(document));
                    table.Format.AddRange(t.ChildElements.Where(e => e is W.TableProperties || e is W.TableGrid).Select(e => e.CloneNode(true)));
                    foreach (var tr in t.Elements<W.TableRow>())
                    {
                        var row = (Row)table.AppendChild(new Row(document));
                        row.Format.AddRange(tr.Elements<W.TableRowProperties>().Select(e => e.CloneNode(true)));
                        foreach (var tc in tr.Elements<W.TableCell>())
                        {
                            var cell = (Cell)row.AppendChild(new Cell(document));
                            cell.Format.AddRange(tc.Elements<W.TableCellProperties>().Select(e => e.CloneNode(true)));
                            foreach (var child in tc.ChildElements)
                                ReadBlock(document, main, child, cell);
                        }
                    }
                    break;
                // A block content control is unwrapped: its content joins the enclosing node and
                // the control itself is lost, so saving writes the content without it;
                // Aspose.Words keeps it as a StructuredDocumentTag node. Inline controls,
                // hyperlinks and inserted runs are flattened the same way below, losing the link
                // and the revision.
                case W.SdtBlock sdt:
                    foreach (var child in sdt.SdtContentBlock?.ChildElements ?? Enumerable.Empty<OpenXmlElement>())
                        ReadBlock(document, main, child, into);
                    break;
            }
            return null;
        }

        private static void ReadInlines(Document document, MainDocumentPart main, IEnumerable<OpenXmlElement> elements, Paragraph paragraph)
        {
            foreach (var element in elements)
            {
                if (element is W.Run r)
                {
                    var text = new StringBuilder();
                    void Flush()
                    {
                        if (text.Length == 0) return;
                        var run = (Run)paragraph.AppendChild(new Run(document, text.ToString()));
                        if (r.RunProperties != null) run.Format.Add(r.RunProperties.CloneNode(true));
                        text.Clear();
                    }
                    foreach (var child in r.ChildElements)
                    {
                        switch (child)
                        {
                            case W.Text t: text.Append(t.Text); break;
                            case W.FieldCode code: Flush(); text.Append(code.Text); Flush(); break;
                            case W.TabChar _: text.Append('\t'); break;
                            // A column break is read as a line break ('\v'), where Aspose.Words
                            // gives it a control character of its own.
                            case W.Break br: text.Append(br.Type?.Value == W.BreakValues.Page ? '\f' : '\v'); break;
                            case W.CarriageReturn _: text.Append('\v'); break;
                            case W.FieldChar fieldChar:
                                Flush();
                                var type = fieldChar.FieldCharType.Value;
                                paragraph.AppendChild(type == W.FieldCharValues.Begin ? new FieldStart(document)
                                    : type == W.FieldCharValues.Separate ? new FieldSeparator(document) : (Node)new FieldEnd(document));
                                break;
                            case W.Drawing drawing:
                                Flush();
                                var blip = drawing.Descendants<A.Blip>().FirstOrDefault();
                                if (blip?.Embed != null && main.GetPartById(blip.Embed) is ImagePart image)
                                {
                                    var extent = drawing.Descendants<DW.Extent>().First();
                                    using (var stream = image.GetStream())
                                    using (var bytes = new MemoryStream())
                                    {
                                        stream.CopyTo(bytes);
                                        paragraph.AppendChild(new Shape(document) { ImageBytes = bytes.ToArray(), Width = extent.Cx / EmuPerPoint, Height = extent.Cy / EmuPerPoint });
                                    }
                                }
                                break;
                        }
                    }
                    Flush();
                }
                else if (element is W.BookmarkStart bookmarkStart)
                    paragraph.AppendChild(new BookmarkStart(document, bookmarkStart.Name?.Value ?? string.Empty));
                else if (element is W.BookmarkEnd bookmarkEnd)
                {
                    var name = main.Document.Body.Descendants<W.BookmarkStart>().FirstOrDefault(b => b.Id?.Value == bookmarkEnd.Id?.Value)?.Name?.Value;
                    if (name != null)
                        paragraph.AppendChild(new BookmarkEnd(document, name));
                }
                else if (element is W.SimpleField simple)
                {
                    paragraph.AppendChild(new FieldStart(document));
                    paragraph.AppendChild(new Run(document, simple.Instruction?.Value ?? string.Empty));
                    paragraph.AppendChild(new FieldSeparator(document));
                    ReadInlines(document, main, simple.ChildElements, paragraph);
                    paragraph.AppendChild(new FieldEnd(document));
                }
                else if (element is W.Hyperlink || element is W.InsertedRun)
                    ReadInlines(document, main, element.ChildElements, paragraph);
                else if (element is W.SdtRun sdt && sdt.SdtContentRun != null)
                    ReadInlines(document, main, sdt.SdtContentRun.ChildElements, paragraph);
            }
        }

        /// <summary>
        /// The result is always a Word Open XML package whatever the target file name, unlike the
        /// Save of Aspose.Words, which picks the format from the extension.
        /// </summary>
        public static byte[] Write(Document document, byte[] package)
        {
            var stream = new MemoryStream();
            stream.Write(package, 0, package.Length);
            using (var word = WordprocessingDocument.Open(stream, true))
            {
                var main = word.MainDocumentPart;
                var body = new W.Body();
                var sections = document.Children.OfType<Section>().ToList();
                var bookmarkIds = BookmarkIds(document);
                foreach (var section in sections)
                {
                    foreach (var block in section.Body.Children)
                        body.AppendChild(WriteBlock(main, block, bookmarkIds));
                    var properties = section.Format.Select(e => e.CloneNode(true)).OfType<W.SectionProperties>().FirstOrDefault() ?? new W.SectionProperties();
                    if (section == sections[sections.Count - 1])
                        body.AppendChild(properties);
                    else
                    {
                        var last = body.LastChild as W.Paragraph ?? body.AppendChild(new W.Paragraph());
                        (last.ParagraphProperties ?? last.PrependChild(new W.ParagraphProperties())).AppendChild(properties);
                    }
                }
                main.Document.Body = body;
                main.Document.Save();

                // Every property is written as a text value (VTLPWSTR) from its ToString, so a
                // property's type is not kept as it is in Aspose.Words.
                var custom = word.CustomFilePropertiesPart ?? word.AddCustomFilePropertiesPart();
                custom.Properties = new DocumentFormat.OpenXml.CustomProperties.Properties();
                int id = 2;
                foreach (var property in document.CustomDocumentProperties)
                    custom.Properties.AppendChild(new CustomDocumentProperty(new VTLPWSTR(property.ToString()))
                    {
                        FormatId = "{D5CDD505-2E9C-101B-9397-08002B2CF9AE}",
                        PropertyId = id++,
                        Name = property.Name,
                    });
                custom.Properties.Save();
            }
            return stream.ToArray();
        }

        /// <summary>The id of each bookmark start and end to write: a name's first start and the first end of that name after it.</summary>
        private static Dictionary<Node, string> BookmarkIds(Document document)
        {
            var ids = new Dictionary<Node, string>();
            var open = new Dictionary<string, string>();
            var done = new HashSet<string>();
            foreach (var node in document.Descendants())
            {
                if (node is BookmarkStart start && !done.Contains(start.Name) && !open.ContainsKey(start.Name))
                    ids[start] = open[start.Name] = ids.Count.ToString();
                else if (node is BookmarkEnd end && open.TryGetValue(end.Name, out var id))
                {
                    ids[end] = id;
                    open.Remove(end.Name);
                    done.Add(end.Name);
                }
            }
            return ids;
        }

        private static OpenXmlElement WriteBlock(MainDocumentPart main, Node node, Dictionary<Node, string> bookmarkIds)
        {
            var element = node is Table ? new W.Table() : node is Row ? new W.TableRow() : node is Cell ? new W.TableCell() : (OpenXmlElement)new W.Paragraph();
            foreach (var format in node.Format)
                element.AppendChild(format.CloneNode(true));
            if (node is Paragraph paragraph)
                WriteInlines(main, paragraph, element, bookmarkIds);
            else
            {
                foreach (var child in ((CompositeNode)node).Children)
                    element.AppendChild(WriteBlock(main, child, bookmarkIds));
                if (node is Cell && !(element.LastChild is W.Paragraph))
                    element.AppendChild(new W.Paragraph());
            }
            return element;
        }

        private static void WriteInlines(MainDocumentPart main, Paragraph paragraph, OpenXmlElement into, Dictionary<Node, string> bookmarkIds)
        {
            var inCode = new Stack<bool>();
            foreach (var node in paragraph.Children)
            {
                if (node is BookmarkStart || node is BookmarkEnd)
                {
                    if (bookmarkIds.TryGetValue(node, out var id))
                        into.AppendChild(node is BookmarkStart start ? new W.BookmarkStart { Name = start.Name, Id = id } : (OpenXmlElement)new W.BookmarkEnd { Id = id });
                    continue;
                }
                var run = new W.Run();
                switch (node)
                {
                    case FieldStart _: run.AppendChild(new W.FieldChar { FieldCharType = W.FieldCharValues.Begin }); inCode.Push(true); break;
                    case FieldSeparator _: run.AppendChild(new W.FieldChar { FieldCharType = W.FieldCharValues.Separate }); if (inCode.Count > 0) { inCode.Pop(); inCode.Push(false); } break;
                    case FieldEnd _: run.AppendChild(new W.FieldChar { FieldCharType = W.FieldCharValues.End }); if (inCode.Count > 0) inCode.Pop(); break;
                    case Shape shape: run.AppendChild(WriteDrawing(main, shape)); break;
                    case Run text:
                        foreach (var format in text.Format)
                            run.AppendChild(format.CloneNode(true));
                        if (inCode.Count > 0 && inCode.Peek())
                            run.AppendChild(new W.FieldCode(text.Text) { Space = SpaceProcessingModeValues.Preserve });
                        else
                            foreach (var piece in Regex.Split(text.Text ?? string.Empty, "(\r\n|[\t\v\f\r\n])").Where(s => s.Length > 0))
                                run.AppendChild(piece == "\t" ? new W.TabChar()
                                    : piece == "\f" ? new W.Break { Type = W.BreakValues.Page }
                                    : "\r\n\v".Contains(piece) ? new W.Break()
                                    : (OpenXmlElement)new W.Text(piece) { Space = SpaceProcessingModeValues.Preserve });
                        break;
                }
                into.AppendChild(run);
            }
        }

        private static W.Drawing WriteDrawing(MainDocumentPart main, Shape shape)
        {
            var bytes = shape.ImageBytes;
            var type = bytes[0] == 0x89 ? ImagePartType.Png : bytes[0] == 0xFF ? ImagePartType.Jpeg : ImagePartType.Bmp;
            var part = main.AddImagePart(type);
            using (var stream = new MemoryStream(bytes))
                part.FeedData(stream);
            long cx = (long)(shape.Width * EmuPerPoint), cy = (long)(shape.Height * EmuPerPoint);
            int id = main.ImageParts.Count();
            return new W.Drawing(
                "<w:drawing xmlns:w=\"http://schemas.openxmlformats.org/wordprocessingml/2006/main\" xmlns:wp=\"http://schemas.openxmlformats.org/drawingml/2006/wordprocessingDrawing\"" +
                " xmlns:a=\"http://schemas.openxmlformats.org/drawingml/2006/main\" xmlns:pic=\"http://schemas.openxmlformats.org/drawingml/2006/picture\"" +
                " xmlns:r=\"http://schemas.openxmlformats.org/officeDocument/2006/relationships\">" +
                $"<wp:inline><wp:extent cx=\"{cx}\" cy=\"{cy}\"/><wp:docPr id=\"{id}\" name=\"Picture {id}\"/>" +
                "<a:graphic><a:graphicData uri=\"http://schemas.openxmlformats.org/drawingml/2006/picture\"><pic:pic>" +
                $"<pic:nvPicPr><pic:cNvPr id=\"{id}\" name=\"Picture {id}\"/><pic:cNvPicPr/></pic:nvPicPr>" +
                $"<pic:blipFill><a:blip r:embed=\"{main.GetIdOfPart(part)}\"/><a:stretch><a:fillRect/></a:stretch></pic:blipFill>" +
                $"<pic:spPr><a:xfrm><a:off x=\"0\" y=\"0\"/><a:ext cx=\"{cx}\" cy=\"{cy}\"/></a:xfrm><a:prstGeom prst=\"rect\"><a:avLst/></a:prstGeom></pic:spPr>" +
                "</pic:pic></a:graphicData></a:graphic></wp:inline></w:drawing>");
        }
    }
}
