/*
 * Declares a callback type that receives one line of text.
 */
namespace GaldaLor.Synergy.Asup.Parsing
{
    public delegate void LineHandler(string line);
}
