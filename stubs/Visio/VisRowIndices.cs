// Stand-in for Visio's VisRowIndices: ShapeSheet row numbers.
namespace Microsoft.Office.Interop.Visio
{
    public enum VisRowIndices : short
    {
        visRowLine = 2,
        visRowPage = 10,
        visRowText = 11,
        visRowMisc = 17,
    }
}
