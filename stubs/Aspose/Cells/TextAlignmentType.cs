// Stand-in for Aspose.Cells.TextAlignmentType: one enum for the horizontal and the vertical alignment of a cell
// (mapped by name onto NPOI's HorizontalAlignment and VerticalAlignment).
namespace Aspose.Cells
{
    public enum TextAlignmentType
    {
        General,
        Left,
        Center,
        Right,
        Top,
        Bottom
    }
}
