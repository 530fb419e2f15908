// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid.Grouping): the styles of a grouping grid's kinds of cells.
namespace Syncfusion.Windows.Forms.Grid.Grouping
{
    public class GridAppearance
    {
        public GridStyleInfo AnyRecordFieldCell { get; } = new GridStyleInfo();
        public GridStyleInfo AddNewRecordRowHeaderCell { get; } = new GridStyleInfo();
        public GridStyleInfo RowHeaderCell { get; } = new GridStyleInfo();
        public GridStyleInfo TopLeftHeaderCell { get; } = new GridStyleInfo();
    }
}
