/*
 * Patterns for the heading and per-volume rows of aggregate space output; sizes are captured as
 * digits before a KB suffix, and whitespace in the patterns is ignored.
 */
using System.Text.RegularExpressions;

namespace GaldaLor.Synergy.Asup.Parsing.Expressions
{
    public static class AggrShowSpace
    {
        public static readonly Regex LookForVolumeHeading = new Regex(@"^Volume
                \s+Allocated
                \s+Used
                \s+Guarantee", RegexOptions.IgnorePatternWhitespace);

        public static readonly Regex LookForVolumeDetails = new Regex(@"^(?<volume>\S+)
                \s+(?<allocated>\d+)KB
                \s+(?<used>\d+)KB
                \s+(?<guarantee>\S+)", RegexOptions.IgnorePatternWhitespace);
    }
}
