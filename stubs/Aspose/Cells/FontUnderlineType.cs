// Stand-in for Aspose.Cells.FontUnderlineType: a font's underline, numbered as NPOI's FontUnderlineType numbers them.
namespace Aspose.Cells
{
    public enum FontUnderlineType
    {
        None = 0,
        Single = 1,
        Accounting = 0x21
    }
}
