/*
 * Declares a callback type that receives one line of text.
 */
namespace Synergy.AsupParsing
{
    public delegate void LineHandler(string line);
}
