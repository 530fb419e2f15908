/*
 * Patterns for aggregate rows of DF-A output, in kilobytes; the lines starting with # inside each
 * pattern are comments under IgnorePatternWhitespace.
 */
using System.Text.RegularExpressions;

namespace GaldaLor.Synergy.Asup.Parsing.Expressions
{
    public static class DFA
    {
        /// <summary>
        /// Capacity is any non-space text before %, so placeholder capacities such as ---% still
        /// match.
        /// </summary>
        public static readonly Regex LookForAggregateSnapshotDetails = new Regex(
          @"# DF-A
              # Test data: http://asup-archive.example/asupdw/asupEmails/20090808/AE2009080810037/DF-A
              # ===== DF-A =====
              #Aggregate               kbytes       used      avail capacity                 
              #aggr0/.snapshot              0          0          0     ---%              

              ^(?<aggr>(\S+))/.snapshot
                \s+(?<size>\d+)
                \s+(?<used>\d+)
                \s+(?<avail>\d+)
                \s+(?<capacity>\S+)%", RegexOptions.IgnorePatternWhitespace);

        /// <summary>
        /// Capacity must be digits, so ---% rows fail here. A snapshot row with a numeric capacity
        /// also matches, with aggr holding the whole name including /.snapshot.
        /// </summary>
        public static readonly Regex LookForAggregateDetails = new Regex(
          @"# DF-A
              # Test data: http://asup-archive.example/asupdw/asupEmails/20090808/AE2009080810037/DF-A
              # ===== DF-A =====
              #Aggregate               kbytes       used      avail capacity  
              #aggr0               1378505780 1096310856  282194924      80%

              ^(?<aggr>(\S+))
                \s+(?<size>\d+)
                \s+(?<used>\d+)
                \s+(?<avail>\d+)
                \s+(?<capacity>\d+)%", RegexOptions.IgnorePatternWhitespace);
    }
}
