// Stand-in for Aspose.Cells.StyleFlag: which parts of a style Range.ApplyStyle writes to the cells.
namespace Aspose.Cells
{
    public class StyleFlag
    {
        public bool All { get; set; }
        public bool Borders { get; set; }
        public bool FontBold { get; set; }
    }
}
