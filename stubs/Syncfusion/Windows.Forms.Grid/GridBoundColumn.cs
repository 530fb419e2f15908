// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid): a column of a data-bound grid.
namespace Syncfusion.Windows.Forms.Grid
{
    /// <summary>The table column (MappingName) a grid column shows, its header and its style.</summary>
    public class GridBoundColumn
    {
        public string MappingName { get; set; }
        public string HeaderText { get; set; }
        public GridStyleInfo StyleInfo { get; } = new GridStyleInfo();
    }
}
