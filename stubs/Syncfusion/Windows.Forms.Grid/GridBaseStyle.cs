// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid): a named style of a grid's base style map.
namespace Syncfusion.Windows.Forms.Grid
{
    public class GridBaseStyle
    {
        public string Name { get; set; }
        public GridStyleInfo StyleInfo { get; } = new GridStyleInfo();
    }
}
