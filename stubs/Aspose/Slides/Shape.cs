// Stand-in for Aspose.Slides (old API): a shape on a slide, with its text frame and its size in the
// library's units (576 to the inch).
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using DocumentFormat.OpenXml;
using A = DocumentFormat.OpenXml.Drawing;
using P = DocumentFormat.OpenXml.Presentation;

namespace Aspose.Slides
{
    public class Shape
    {
        internal const float EmuPerPoint = 12700f;
        private const float EmuPerUnit = 914400f / 576;

        internal Shape(Slide slide, OpenXmlElement element)
        {
            Slide = slide;
            Element = element;
        }

        internal Slide Slide { get; }

        internal OpenXmlElement Element { get; }

        public TextFrame TextFrame => Element.GetFirstChild<P.TextBody>() is P.TextBody body ? new TextFrame(body) : null;

        /// <summary>
        /// A placeholder shape's text holder; in an Open XML package its text is the shape's own text
        /// frame. Null for other shapes.
        /// </summary>
        public TextHolder Placeholder =>
            Element.Descendants<P.PlaceholderShape>().Any() && TextFrame != null ? new TextHolder(TextFrame.Paragraphs) : null;

        public bool IsTextHolder => Placeholder != null;

        public int Width => (int)Math.Round((Extents?.Cx?.Value ?? 0) / EmuPerUnit);

        public int Height => (int)Math.Round((Extents?.Cy?.Value ?? 0) / EmuPerUnit);

        private A.Extents Extents => Element.Descendants<A.Extents>().FirstOrDefault();

        /// <summary>Position and size on the slide in points.</summary>
        internal RectangleF Bounds
        {
            get
            {
                var offset = Element.Descendants<A.Offset>().FirstOrDefault();
                return new RectangleF((offset?.X?.Value ?? 0) / EmuPerPoint, (offset?.Y?.Value ?? 0) / EmuPerPoint,
                    (Extents?.Cx?.Value ?? 0) / EmuPerPoint, (Extents?.Cy?.Value ?? 0) / EmuPerPoint);
            }
        }

        internal virtual void Render(List<PageItem> items)
        {
            if (TextFrame != null)
                TextFrame.Render(items, Bounds);
        }
    }
}
