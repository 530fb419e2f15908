// Stand-in for Aspose.Slides (old API): the shapes of a slide in drawing order: pictures are
// PictureFrames, table frames Tables, the rest Shapes.
using System.Collections;
using DocumentFormat.OpenXml;
using A = DocumentFormat.OpenXml.Drawing;
using P = DocumentFormat.OpenXml.Presentation;

namespace Aspose.Slides
{
    public class Shapes : IEnumerable
    {
        private readonly Slide slide;

        internal Shapes(Slide slide)
        {
            this.slide = slide;
        }

        public IEnumerator GetEnumerator()
        {
            foreach (OpenXmlElement element in slide.ShapeTree.ChildElements)
            {
                if (element is P.Picture)
                    yield return new PictureFrame(slide, element);
                else if (element is P.GraphicFrame && element.GetFirstChild<A.Graphic>()?.GraphicData?.GetFirstChild<A.Table>() != null)
                    yield return new Table(slide, element);
                else if (element is P.Shape)
                    yield return new Shape(slide, element);
            }
        }
    }
}
