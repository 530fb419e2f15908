// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid): a range of rows or cells.
namespace Syncfusion.Windows.Forms.Grid
{
    public class GridRangeInfo
    {
        private GridRangeInfo(int top, int left, int bottom, int right)
        {
            Top = top;
            Left = left;
            Bottom = bottom;
            Right = right;
        }

        public int Top { get; }
        public int Left { get; }
        public int Bottom { get; }
        public int Right { get; }

        public static GridRangeInfo Row(int rowIndex) => new GridRangeInfo(rowIndex, 0, rowIndex, int.MaxValue);

        public static GridRangeInfo Cells(int top, int left, int bottom, int right) => new GridRangeInfo(top, left, bottom, right);
    }
}
