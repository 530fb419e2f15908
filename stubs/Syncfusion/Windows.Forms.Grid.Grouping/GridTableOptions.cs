// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid.Grouping): row heights and lines of a grouping grid.
namespace Syncfusion.Windows.Forms.Grid.Grouping
{
    public class GridTableOptions
    {
        public int RecordRowHeight { get; set; } = 22;
        public int CaptionRowHeight { get; set; } = 22;
        public bool ShowTreeLines { get; set; }
    }
}
