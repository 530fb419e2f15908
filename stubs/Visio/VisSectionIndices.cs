// Stand-in for Visio's VisSectionIndices: ShapeSheet section numbers.
namespace Microsoft.Office.Interop.Visio
{
    public enum VisSectionIndices : short
    {
        visSectionObject = 1,
        visSectionCharacter = 3,
        visSectionParagraph = 4,
        visSectionConnectionPts = 7,
        visSectionControls = 9,
        visSectionProp = 243,
    }
}
