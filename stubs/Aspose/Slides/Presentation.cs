// Stand-in for Aspose.Slides (old API): a presentation read from a PowerPoint Open XML package
// (DocumentFormat.OpenXml) whatever the file's extension; Write saves the package, SaveToPdf draws each
// slide's text, pictures and tables on a PDF page.
using System.IO;
using System.Linq;
using DocumentFormat.OpenXml.Packaging;
using P = DocumentFormat.OpenXml.Presentation;

namespace Aspose.Slides
{
    public class Presentation
    {
        private readonly MemoryStream package = new MemoryStream();

        public Presentation(string fileName)
        {
            var bytes = File.ReadAllBytes(fileName);
            package.Write(bytes, 0, bytes.Length);
            Document = PresentationDocument.Open(package, true);
            Slides = new Slides(this);
            Pictures = new Pictures();
        }

        internal PresentationDocument Document { get; }

        internal PresentationPart Part => Document.PresentationPart;

        public Slides Slides { get; }

        public Pictures Pictures { get; }

        public Slide MainMaster => new Slide(this, Part.SlideMasterParts.First());

        /// <summary>
        /// Copies the slide (its shapes, layout and pictures) and puts the copy at the 1-based position,
        /// moving the slide there and those after it one on.
        /// </summary>
        public Slide CloneSlide(Slide slide, int position)
        {
            var source = (SlidePart)slide.Part;
            var copy = Part.AddNewPart<SlidePart>();
            using (var stream = source.GetStream())
                copy.FeedData(stream);
            foreach (var pair in source.Parts)
                copy.AddPart(pair.OpenXmlPart, pair.RelationshipId);
            var ids = Part.Presentation.SlideIdList;
            var id = new P.SlideId { Id = ids.Elements<P.SlideId>().Max(s => s.Id.Value) + 1, RelationshipId = Part.GetIdOfPart(copy) };
            ids.InsertAt(id, position - 1);
            return new Slide(this, copy);
        }

        public void Write(string fileName)
        {
            Document.Save();
            File.WriteAllBytes(fileName, package.ToArray());
        }

        public void SaveToPdf(string fileName)
        {
            var size = Part.Presentation.SlideSize;
            PageWriter.WritePdf(Slides.Cast<Slide>().Select(s => s.Render(size.Cx.Value / Shape.EmuPerPoint, size.Cy.Value / Shape.EmuPerPoint)), fileName);
        }
    }
}
