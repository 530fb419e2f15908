/*
 * Patterns for reading the ENVIRONMENT section: block headers for channels and adapters, shelf
 * lines, shelf mapping lines and drive lines. Callers read the named groups from each match.
 */
using System;
using System.Text.RegularExpressions;

namespace GaldaLor.Synergy.Asup.Parsing.Expressions
{
    public static class EnvironmentSection
    {
        /// <summary>
        /// Tries an adapter channel such as 0a or v12 first, then a switch port of the form
        /// name:port, such as sw1:3. Nothing anchors the pattern, so it can match inside a longer
        /// string.
        /// </summary>
        public static readonly Regex ChannelIdentifier = new Regex(@"(?<channel>
                  (?<adapter_channel>v?[0-9]+[a-z]?)
                 |(?<switch_channel>.+:[0-9]+)
              )", RegexOptions.IgnorePatternWhitespace);

        /// <summary>
        /// The identifier runs up to the first colon, so "Environment for channel 0a:" yields 0a.
        /// </summary>
        public static readonly Regex ChannelBlockStartLine = new Regex(@"Environment\s+for\s+
              (?<channel_or_adapter>channel|adapter)
              \s+
              (?<channel_identifier>[^:]+)", RegexOptions.IgnorePatternWhitespace);

        public static readonly Regex ShelfChannelLine = new Regex(@"Channel:\s+(?<channel_identifier>[^:]+)\s*$",
                                                                        RegexOptions.IgnorePatternWhitespace);

        /// <summary>
        /// Needs leading whitespace, and nothing but digits up to the end of the line.
        /// </summary>
        public static readonly Regex ShelfNumberLine = new Regex(@"^\s+Shelf:\s+(?<shelfNumber>[0-9]+)\s*$");
        public static readonly Regex ModuleTypeLine = new Regex(@"Module\stype:\s+(?<module_type>[^;]+)");

        public static readonly Regex ProductIdentificationLine = new Regex(@"\s*product identification=(?<shelf_type>.+)");
        public static readonly Regex ProductSerialNumberLine = new Regex(@"\s*Product Serial Number: (?<shelf_serial>\S+)");

        /// <summary>
        /// Matches, for example, "Shelf mapping (x) for channel 0a:" and captures 0a; the trailing
        /// colon is required.
        /// </summary>
        public static readonly Regex ShelfMappingStartLine = new Regex(@"\s*Shelf\smapping
              \s\([^)]+\)\s+ # stuff in brackets
              for\s+channel\s+
              (?<channel>\S+):", RegexOptions.IgnorePatternWhitespace);
        /// <summary>
        /// "Shelf 1: 29 28 27" yields shelf_number 1 and addresses "29 28 27".
        /// </summary>
        public static readonly Regex ShelfMappingLine = new Regex(@"\s*
              Shelf\s+(?<shelf_number>[0-9]+):
              \s+
              (?<addresses>.*)", RegexOptions.IgnorePatternWhitespace);
        /// <summary>
        /// Matches digits separated by commas with optional spaces, such as "1, 2,3".
        /// </summary>
        public static readonly Regex ListOfNumbers = new Regex(@"(?<list_of_numbers>(?:[0-9]+,\s*)*[0-9]+)");
        /// <summary>
        /// Whitespace must follow the shelf number, so the header has to continue past it.
        /// </summary>
        public static readonly Regex NewShelfBlockHeader = new Regex(@"Channel:\s+
              (?<channel>\S+)\s+
              Shelf:\s+
              (?<shelf>\d+)\s+", RegexOptions.IgnorePatternWhitespace);
        public static readonly Regex ShelfSerialNumberInBlockHeader = new Regex(@"Shelf\sSerial\sNumber:\s+
              (?<serial>\S+)", RegexOptions.IgnorePatternWhitespace);
        public static readonly Regex ModuleTypeInBlockHeader = new Regex(@"Module\stype:\s+
             (?<module_type>\S+)", RegexOptions.IgnorePatternWhitespace);
        /// <summary>
        /// Device names look like 0a.16: digits, an optional lowercase letter, a dot, then digits.
        /// </summary>
        public static readonly Regex DriveLineInNewShelfBlock = new Regex(@"^\s*(?<device>\d+[a-z]?\.\d+)\s+");

        /// <summary>
        /// The captured channel ends at the first dot.
        /// </summary>
        public static readonly Regex SESLocalPathLine = new Regex(@"SES\s*device\s*path:\s*local\s*access:\s*(?<channel>[^.]+)");
    }
}
