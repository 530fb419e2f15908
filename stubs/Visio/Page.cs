// Stand-in for Visio's Page: masters dropped, rectangles and lines drawn, and its page sheet.
using System.Collections.Generic;
using System.Xml.Linq;

namespace Microsoft.Office.Interop.Visio
{
    public class Page
    {
        readonly List<Shape> shapes = new List<Shape>();
        int lastId;

        internal Page(Document document) { PageSheet = new Shape(this, 0, "PageSheet", 0, 0); }

        public string Name { get; set; }

        /// <summary>The page's own settings (size, scale).</summary>
        public Shape PageSheet { get; private set; }

        public Shape Drop(object master, double x, double y)
        {
            // Only a Master works here, because of the cast; Visio's Drop also accepts a shape or
            // a selection.
            return Add(new Shape(this, ++lastId, ((Master)master).Name, x, y));
        }

        public Shape DrawRectangle(double x1, double y1, double x2, double y2)
        {
            return Add(new Shape(this, ++lastId, "Rectangle", x1, y1) { X2 = x2, Y2 = y2 });
        }

        public Shape DrawLine(double x1, double y1, double x2, double y2)
        {
            return Add(new Shape(this, ++lastId, "Line", x1, y1) { X2 = x2, Y2 = y2 });
        }

        Shape Add(Shape shape)
        {
            shapes.Add(shape);
            return shape;
        }

        internal void Remove(Shape shape) { shapes.Remove(shape); }

        internal XElement ToXml()
        {
            var page = new XElement("Page", new XAttribute("name", Name ?? ""), PageSheet.CellsXml());
            foreach (Shape shape in shapes) page.Add(shape.ToXml());
            return page;
        }
    }
}
