// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid): grid-wide settings.
namespace Syncfusion.Windows.Forms.Grid
{
    public class GridProperties
    {
        private readonly GridDataBoundGrid grid;

        internal GridProperties(GridDataBoundGrid grid)
        {
            this.grid = grid;
        }

        public bool RowHeaders
        {
            get => grid.View.RowHeadersVisible;
            set => grid.View.RowHeadersVisible = value;
        }
    }
}
