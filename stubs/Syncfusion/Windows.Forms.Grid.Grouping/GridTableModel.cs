// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid.Grouping): the cell model of a grouping grid.
namespace Syncfusion.Windows.Forms.Grid.Grouping
{
    /// <summary>QueryCoveredRange lets a handler merge cells; the stand-in draws a caption across its whole row, so it asks for none.</summary>
    public class GridTableModel
    {
        public event GridQueryCoveredRangeEventHandler QueryCoveredRange;
    }
}
