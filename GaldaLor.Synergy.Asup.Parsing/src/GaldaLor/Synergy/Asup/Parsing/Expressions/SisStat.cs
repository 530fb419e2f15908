/*
 * Pattern for the SIS-STAT section (sis stat); the # lines are pattern comments.
 */
using System.Text.RegularExpressions;

namespace GaldaLor.Synergy.Asup.Parsing.Expressions
{
    public static class SisStat
    {
        public static readonly Regex LookForVolumeDetails = new Regex(@"# SIS-STAT
            # Path                           Allocated           Saving      %Saved
            # /vol/vol2/                      4194304KB           524288KB       11%
            ^/vol/(?<vol>[^/\s]+)/?
            \s+(?<allocated>\d+)KB
            \s+(?<saving>\d+)KB
            \s+(?<saved_pct>\d+)%", RegexOptions.IgnorePatternWhitespace);
    }
}
