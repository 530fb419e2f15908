// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid): the hidden columns of a data-bound grid.
namespace Syncfusion.Windows.Forms.Grid
{
    /// <summary>Hidden columns by index or by mapping name.</summary>
    public class GridHideCols
    {
        private readonly GridDataBoundGrid grid;

        internal GridHideCols(GridDataBoundGrid grid)
        {
            this.grid = grid;
        }

        public bool this[string mappingName]
        {
            get => grid.HiddenColumns.Contains(mappingName);
            set
            {
                if (value) grid.HiddenColumns.Add(mappingName); else grid.HiddenColumns.Remove(mappingName);
                grid.BuildColumns();
            }
        }
    }
}
