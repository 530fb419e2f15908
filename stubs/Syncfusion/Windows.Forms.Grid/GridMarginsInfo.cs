// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid): margins inside a cell.
namespace Syncfusion.Windows.Forms.Grid
{
    public class GridMarginsInfo
    {
        public static GridMarginsInfo Empty => new GridMarginsInfo();

        public int Left { get; set; }
        public int Right { get; set; }
        public int Top { get; set; }
        public int Bottom { get; set; }
    }
}
