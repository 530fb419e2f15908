// Stand-in for Aspose.Cells.FileFormatType: the file format a workbook is saved in.
namespace Aspose.Cells
{
    public enum FileFormatType
    {
        Excel2007Xlsx
    }
}
