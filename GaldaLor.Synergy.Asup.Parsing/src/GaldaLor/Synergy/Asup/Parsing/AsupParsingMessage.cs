/*
 * Carries one parser note: the report it concerns, its text and a severity; Success notes carry an
 * empty report identifier.
 */
namespace GaldaLor.Synergy.Asup.Parsing
{
    public class AsupParsingMessage
    {
        public enum WarningLevel
        {
            Info = 0,
            Warning = 1,
            Error = 2,
            Refusal = 3,
            Crash = 4,
            Success = 5,
            Informational = 6,
            Pedantic = 7,
            Severe = 8,
            FatalError = 9
        }

        public string AsupID { get; set; }
        public string Message { get; set; }
        public WarningLevel Level { get; set; }
    }
}
