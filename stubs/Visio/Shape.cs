// Stand-in for Visio's Shape: its master, position, text and ShapeSheet cells.
using System.Collections.Generic;
using System.Globalization;
using System.Xml.Linq;

namespace Microsoft.Office.Interop.Visio
{
    public class Shape
    {
        internal readonly Dictionary<string, Cell> cells = new Dictionary<string, Cell>();
        internal double X2, Y2;

        internal Shape(Page page, int id, string master, double x, double y)
        {
            Page = page; ID = id; MasterName = master; X = x; Y = y; Text = "";
        }

        internal Page Page { get; private set; }

        public int ID { get; private set; }
        public string MasterName { get; private set; }
        public double X { get; private set; }
        public double Y { get; private set; }
        public string Text { get; set; }
        public Characters Characters { get { return new Characters(this); } }
        public string LineStyle { get; set; }
        public string FillStyle { get; set; }
        public string TextStyle { get; set; }

        /// <summary>Drops a master at a point of this shape's page.</summary>
        public Shape Drop(object master, double x, double y) { return Page.Drop(master, x, y); }

        /// <summary>The cell at section, row and cell index.</summary>
        public Cell CellsSRC(short section, short row, short column) { return Cell(section + "," + row + "," + column); }

        /// <summary>The cell of that name ("BeginX", "Prop.ShelfID.Value", "Connections.X1", ...).</summary>
        public Cell CellsU(string name) { return Cell(name); }
        public Cell Cells(string name) { return Cell(name); }

        /// <summary>
        /// Does nothing here; in Visio it moves the shape to the top of the page's stacking order.
        /// </summary>
        public void BringToFront() { }

        /// <summary>Takes the shape off its page.</summary>
        public void Delete() { Page.Remove(this); }

        /// <summary>
        /// Any name gives a cell, made on first use; Visio raises an error for a cell the shape
        /// does not have.
        /// </summary>
        Cell Cell(string key)
        {
            Cell cell;
            if (!cells.TryGetValue(key, out cell)) cells[key] = cell = new Cell(this, key);
            return cell;
        }

        internal IEnumerable<XElement> CellsXml()
        {
            foreach (Cell cell in cells.Values)
            {
                if (cell.FormulaU == null && cell.GluedTo == null) continue;
                var e = new XElement("Cell", new XAttribute("name", cell.Name));
                if (cell.FormulaU != null) e.Add(new XAttribute("formula", cell.FormulaU));
                if (cell.GluedTo != null) e.Add(new XAttribute("gluedTo", cell.GluedTo.Shape.ID + ":" + cell.GluedTo.Name));
                yield return e;
            }
        }

        internal XElement ToXml()
        {
            return new XElement("Shape", new XAttribute("id", ID), new XAttribute("master", MasterName),
                new XAttribute("x", X.ToString(CultureInfo.InvariantCulture)), new XAttribute("y", Y.ToString(CultureInfo.InvariantCulture)),
                new XElement("Text", Text), CellsXml());
        }
    }
}
