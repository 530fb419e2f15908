// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid): the column styles of a data-bound grid.
namespace Syncfusion.Windows.Forms.Grid
{
    /// <summary>The style of a shown column by its mapping name.</summary>
    public class GridColStyles
    {
        private readonly GridDataBoundGrid grid;

        internal GridColStyles(GridDataBoundGrid grid)
        {
            this.grid = grid;
        }

        public GridStyleInfo this[string mappingName] => grid.Binder.InternalColumns[mappingName].StyleInfo;
    }
}
