// Stand-in for Aspose.Cells.BorderCollection: the borders of a style (top, bottom, left, right and diagonal lines).
namespace Aspose.Cells
{
    public class BorderCollection
    {
        internal CellBorderType Top, Bottom, Left, Right;

        public CellBorderType DiagonalStyle { get; set; }

        /// <summary>Sets the four edges to one line.</summary>
        public void SetStyle(CellBorderType borderType)
        {
            Top = Bottom = Left = Right = borderType;
        }

        internal string Key { get { return Top + "," + Bottom + "," + Left + "," + Right + "," + DiagonalStyle; } }
    }
}
