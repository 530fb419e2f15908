/*
 * The HTML font sizes (1 to 7) of the rich text editor.
 */
namespace GaldaLor.eSOW.ControlLibrary
{
    public enum FontSize
    {
        One = 1,
        Two = 2,
        Three = 3,
        Four = 4,
        Five = 5,
        Six = 6,
        Seven = 7
    }
}
