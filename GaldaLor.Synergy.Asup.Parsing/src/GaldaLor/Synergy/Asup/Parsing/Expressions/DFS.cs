/*
 * Patterns for per-volume space-saving rows of DF-S output, one per column layout; the # lines
 * inside the patterns are comments.
 */
using System.Text.RegularExpressions;

namespace GaldaLor.Synergy.Asup.Parsing.Expressions
{
    public class DFS
    {
        public DFS()
        {
        }

        /// <summary>
        /// Four numeric columns, with saved taking the third, so "/vol/vol0/ 152144816 0 34583300
        /// 19%" gives used 152144816, compressed 0, saved 34583300 and saved_pct 19.
        /// </summary>
        public static readonly Regex LookForVolumeConsumptionFormat1 = new Regex(
          @"# DF
              # Test data: http://asup-archive.example/asupdw/asupEmails/20090808/AE2009080810007/DF-S
              # ===== DF-S =====
              # Filesystem                used       compressed         a-sis     %saved
              # /vol/vol0/              958404                0             0         0%
              # /vol/UsersMelbourne/  152144816                0      34583300        19%


              ^(/vol/)(?<vol>(\S+))/
                \s+(?<used>\d+)
                \s+(?<compressed>\d+)
                \s+(?<saved>\d+)
                \s+(?<saved_pct>\d+)%", RegexOptions.IgnorePatternWhitespace);
        
        /// <summary>
        /// Three numeric columns. A four-column row cannot match, because its third number is not
        /// directly followed by %, and a three-column row is one number short for the other
        /// pattern.
        /// </summary>
        public static readonly Regex LookForVolumeConsumptionFormat2 = new Regex(
          @"# DF
              # Test data: http://asup-archive.example/asupdw/asupEmails/20090808/AE2009080810007/DF-S
              # ===== DF-S =====
              # Filesystem                used       saved     %saved
              # /vol/vol0/              958404            0         0%
              # /vol/UsersMelbourne/  152144816     34583300        19%

              ^(/vol/)(?<vol>(\S+))/
                \s+(?<used>\d+)
                \s+(?<saved>\d+)
                \s+(?<saved_pct>\d+)%", RegexOptions.IgnorePatternWhitespace);
    }
}
