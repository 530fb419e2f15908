/*
 * Patterns for the VOL-STATUS section (vol status -v); the # lines are pattern comments.
 */
using System.Text.RegularExpressions;

namespace GaldaLor.Synergy.Asup.Parsing.Expressions
{
    public static class VolStatus
    {
        /// <summary>
        /// A volume's first line, trimmed. Status words are single-spaced; two or more spaces
        /// start the options. Header lines fail because their second word is not a state.
        /// </summary>
        public static readonly Regex LookForVolumeDetails = new Regex(@"# VOL-STATUS
            #         Volume State           Status            Options
            #           vol1 online          raid_dp, flex     nosnap=off, nosnapdir=off,
            ^(?<vol>\S+)
            \s+(?<state>online|offline|restricted|iron_restricted)
            \s+(?<status>\S+(?:\s\S+)*?)
            (?:\s{2,}(?<options>.+))?$", RegexOptions.IgnorePatternWhitespace);

        /// <summary>
        /// A continuation line, trimmed: status and options split at two or more spaces; alone,
        /// text holding '=' is options and other text without a colon is status.
        /// </summary>
        public static readonly Regex LookForVolumeStatusAndOptions = new Regex(@"# VOL-STATUS
            #                                64-bit            minra=off, no_atime_update=off,
            #                                                  guarantee=volume, fractional_reserve=100
            ^(?:(?<status>\S+(?:\s\S+)*?)\s{2,}(?<options>.+)
              |(?<options>[^=]*=.*)
              |(?<status>[^:]+))$", RegexOptions.IgnorePatternWhitespace);

        /// <summary>
        /// "Containing aggregate: 'aggr1'" gives aggr1; "Containing aggregate: <N/A>" gives &lt;N/A&gt;.
        /// </summary>
        public static readonly Regex LookForContainingAggregate = new Regex(@"Containing\s+aggregate:\s+'?(?<aggr>[^'\s]*)'?");

        /// <summary>
        /// One setting of an autodelete or autosize block: "                state=off".
        /// </summary>
        public static readonly Regex LookForVolumeAutoDeleteAndSizeSettings = new Regex(@"^\s+(?<settings>[^=\s]+=\S*)\s*$");
    }
}
