/*
 * Pattern for the DF section (df, in kilobytes); the # lines are pattern comments.
 */
using System.Text.RegularExpressions;

namespace GaldaLor.Synergy.Asup.Parsing.Expressions
{
    public static class DF
    {
        /// <summary>
        /// A volume row or its snapshot row; snapshot is set for the latter.
        /// </summary>
        public static readonly Regex LookForVolumeDetails = new Regex(@"# DF
            # Filesystem              kbytes       used      avail capacity  Mounted on
            # /vol/vol1/             8388608    1048576    7340032      13%  /vol/vol1/
            # /vol/vol1/.snapshot    2097152      10240    2086912       0%  /vol/vol1/.snapshot
            ^/vol/(?<vol>[^/\s]+)/(?<snapshot>\.snapshot)?
            \s+(?<size>\d+)
            \s+(?<used>\d+)
            \s+(?<avail>\d+)
            \s+(?<capacity>\d+)%", RegexOptions.IgnorePatternWhitespace);
    }
}
