// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid): the names of the cell types.
namespace Syncfusion.Windows.Forms.Grid
{
    public static class GridCellTypeName
    {
        public const string TextBox = "TextBox";
        public const string CheckBox = "CheckBox";
        public const string ComboBox = "ComboBox";
        public const string Image = "Image";
        public const string RadioButton = "RadioButton";
        public const string RichText = "RichText";
    }
}
