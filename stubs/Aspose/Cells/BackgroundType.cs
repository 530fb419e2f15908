// Stand-in for Aspose.Cells.BackgroundType: a cell's fill pattern, numbered as Excel (and NPOI's FillPattern) number them.
namespace Aspose.Cells
{
    public enum BackgroundType
    {
        None = 0,
        Solid = 1,
        Gray12 = 17
    }
}
