// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid): the borders of a style.
namespace Syncfusion.Windows.Forms.Grid
{
    public class GridBordersInfo
    {
        public GridBorder All { get; set; }
        public GridBorder Top { get; set; }
        public GridBorder Bottom { get; set; }
        public GridBorder Left { get; set; }
        public GridBorder Right { get; set; }
    }
}
