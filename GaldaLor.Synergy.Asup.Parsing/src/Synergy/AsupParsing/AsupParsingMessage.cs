/*
 * Holds one parsing message: the report it concerns, its formatted text and its severity.
 */
namespace Synergy.AsupParsing
{
    public class AsupParsingMessage
    {
        public enum WarningLevel
        {
            Info,
            Warning,
            Error,
            Refusal,
            Crash,
            /// <summary>
            /// Only Success messages are stored without a report ID.
            /// </summary>
            Success, // General success (e.g. one parser finished successfully)
        }

        public string AsupID { get; set; }
        public string Message { get; set; }
        public WarningLevel Level { get; set; }
    }
}
