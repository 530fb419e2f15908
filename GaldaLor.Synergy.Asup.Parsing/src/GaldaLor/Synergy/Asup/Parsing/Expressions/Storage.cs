/*
 * Patterns for the shelf blocks of the STORAGE section (storage show).
 */
using System.Text.RegularExpressions;

namespace GaldaLor.Synergy.Asup.Parsing.Expressions
{
    public static class Storage
    {
        /// <summary>
        /// "Shelf name:    0c.shelf1" starts a shelf block.
        /// </summary>
        public static readonly Regex ShelfNameLine = new Regex(@"^\s*Shelf\s+name:\s+(?<shelf_name>\S+)");

        public static readonly Regex ChannelLine = new Regex(@"^\s*Channel:\s+(?<channel>\S+)\s*$");

        public static readonly Regex ShelfIdLine = new Regex(@"^\s*Shelf\s+id:\s+(?<shelf>\d+)", RegexOptions.IgnoreCase);

        /// <summary>
        /// "Shelf S/N:     SHFMS0001234" ends the details the parser needs.
        /// </summary>
        public static readonly Regex ShelfSerialLine = new Regex(@"^\s*Shelf\s+S/N:\s+(?<serial>\S+)");
    }
}
