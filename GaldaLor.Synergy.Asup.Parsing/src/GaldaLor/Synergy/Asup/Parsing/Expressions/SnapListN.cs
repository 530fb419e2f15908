/*
 * Patterns for the SNAP-LIST-N section (snap list -n); the # lines are pattern comments.
 */
using System.Text.RegularExpressions;

namespace GaldaLor.Synergy.Asup.Parsing.Expressions
{
    public static class SnapListN
    {
        public static readonly Regex LookForVolumeHeading = new Regex(@"^Volume\s+(?<vol>\S+)\s*$");

        /// <summary>
        /// A snapshot row; a trailing "(snapmirror)" or "(snapvault)" marks its use.
        /// </summary>
        public static readonly Regex LookForSnapshotDetails = new Regex(@"# SNAP-LIST-N
            # date          name
            # ------------  --------
            # Mar 10 08:00  hourly.0
            # Mar 09 00:00  filer2(0118059972)_vol1.2 (snapmirror)
            ^\s*(?<month>[A-Z][a-z]{2})
            \s+(?<day>\d{1,2})
            \s+(?<time>\d{1,2}:\d{2})
            \s+(?<name>\S+)
            (?<flags>.*)$", RegexOptions.IgnorePatternWhitespace);
    }
}
