// Stand-in for Aspose.Slides (old API): a slide, or the main master, and its shapes.
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using DocumentFormat.OpenXml.Packaging;
using P = DocumentFormat.OpenXml.Presentation;

namespace Aspose.Slides
{
    public class Slide
    {
        internal Slide(Presentation presentation, OpenXmlPart part)
        {
            Presentation = presentation;
            Part = part;
        }

        internal Presentation Presentation { get; }

        internal OpenXmlPart Part { get; }

        internal P.ShapeTree ShapeTree => Part.RootElement.Descendants<P.ShapeTree>().First();

        /// <summary>
        /// Each access builds a new Shapes and new shape objects, unlike Aspose.Slides, which
        /// returns the same ones.
        /// </summary>
        public Shapes Shapes => new Shapes(this);

        /// <summary>1-based place in the show.</summary>
        public int SlidePosition
        {
            get
            {
                var relationshipId = Presentation.Part.GetIdOfPart(Part);
                return Presentation.Part.Presentation.SlideIdList.Elements<P.SlideId>().TakeWhile(s => s.RelationshipId != relationshipId).Count() + 1;
            }
        }

        internal Page Render(float width, float height)
        {
            var page = new Page(new SizeF(width, height));
            foreach (Shape shape in Shapes)
                shape.Render(page.Items);
            return page;
        }
    }
}
