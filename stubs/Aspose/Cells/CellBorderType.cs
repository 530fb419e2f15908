// Stand-in for Aspose.Cells.CellBorderType: a border's line, numbered as Excel (and NPOI's BorderStyle) number them.
namespace Aspose.Cells
{
    public enum CellBorderType
    {
        None = 0,
        Thin = 1
    }
}
