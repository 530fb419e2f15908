// Stand-in for Visio's VisCellIndices: ShapeSheet cell numbers within a row.
namespace Microsoft.Office.Interop.Visio
{
    public enum VisCellIndices : short
    {
        visPageWidth = 0,
        visCtlX = 0,
        visCnnctX = 0,
        visCustPropsValue = 0,
        visLineWeight = 0,
        visPageHeight = 1,
        visCtlY = 1,
        visCharacterColor = 1,
        visLineColor = 1,
        visTxtBlkLeftMargin = 0,
        visTxtBlkRightMargin = 1,
        visHorzAlign = 6,
        visCharacterSize = 7,
        visPageScale = 4,
        visPageDrawingScale = 5,
        visHideText = 5,
        visLineRounding = 6,
    }
}
