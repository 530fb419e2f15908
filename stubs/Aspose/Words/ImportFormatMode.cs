// Stand-in for Aspose.Words: how ImportNode treats the styles of the imported nodes: the nodes keep their
// style names, so the destination's definitions of those names apply.
namespace Aspose.Words
{
    public enum ImportFormatMode
    {
        UseDestinationStyles,
    }
}
