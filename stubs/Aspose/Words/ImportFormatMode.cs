// Stand-in for Aspose.Words: how ImportNode treats the styles of the imported nodes. The stand-in keeps
// each node's style names either way, so the destination's definitions of those names apply.
namespace Aspose.Words
{
    public enum ImportFormatMode
    {
        UseDestinationStyles,
        KeepSourceFormatting,
        KeepDifferentStyles,
    }
}
