// Stand-in for Visio's Cell: a ShapeSheet cell's formula, and its glue to another shape's cell.
namespace Microsoft.Office.Interop.Visio
{
    public class Cell
    {
        internal Cell(Shape shape, string name) { Shape = shape; Name = name; }

        internal Shape Shape { get; private set; }
        public string Name { get; private set; }
        public string FormulaU { get; set; }
        internal Cell GluedTo { get; private set; }

        /// <summary>The value as text: a string formula without its quotes.</summary>
        public string ResultStr(object unitsNameOrCode) { return FormulaU == null ? "" : FormulaU.Trim('"'); }

        public void GlueTo(Cell cell) { GluedTo = cell; }
    }
}
