/*
 * Patterns for the AGGR-STATUS section (aggr status -v); the # lines are pattern comments.
 */
using System.Text.RegularExpressions;

namespace GaldaLor.Synergy.Asup.Parsing.Expressions
{
    public static class AggrStatus
    {
        /// <summary>
        /// An aggregate's first line, trimmed, read like a volume's first line in VOL-STATUS.
        /// </summary>
        public static readonly Regex LookForAggregateDetails = new Regex(@"# AGGR-STATUS
            #           Aggr State           Status            Options
            #          aggr1 online          raid_dp, aggr     raidtype=raid_dp, raidsize=16,
            ^(?<aggr>\S+)
            \s+(?<state>online|offline|restricted|iron_restricted|failed)
            \s+(?<status>\S+(?:\s\S+)*?)
            (?:\s{2,}(?<options>.+))?$", RegexOptions.IgnorePatternWhitespace);

        public static readonly Regex LookForAggregateStatusAndOptions = VolStatus.LookForVolumeStatusAndOptions;

        /// <summary>
        /// "                Volumes: vol1, vol2" gives "vol1, vol2".
        /// </summary>
        public static readonly Regex LookForAggregateVolumeLine = new Regex(@"^\s*Volumes:\s*(?<vol>.*)$");

        /// <summary>
        /// "                Plex /aggr1/plex0: online, normal, active" ends the volume list.
        /// </summary>
        public static readonly Regex LookForPlexInfoLine = new Regex(@"^\s*Plex\s+/\S+:");

        public static readonly Regex AggregateVolumeLineSplitter = new Regex(@"[,\s]+");
    }
}
