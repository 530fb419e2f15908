// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid): the row styles of a data-bound grid.
namespace Syncfusion.Windows.Forms.Grid
{
    public class GridRowStyles
    {
        private readonly GridDataBoundGrid grid;

        internal GridRowStyles(GridDataBoundGrid grid)
        {
            this.grid = grid;
        }

        /// <summary>One per record row.</summary>
        public int Count => grid.Model.RowCount;
    }
}
