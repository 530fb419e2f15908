/*
 * Matches one UNOWNED-DISKS row; the # lines are pattern comments.
 */
using System.Text.RegularExpressions;

namespace GaldaLor.Synergy.Asup.Parsing.Expressions
{
    public static class UnownedDisks
    {
        /// <summary>
        /// Only rows whose owner reads "Not Owned" match, so header and ruler lines are skipped.
        /// For example, "0c.0L59 Not Owned NONE 77A9" gives device 0c.0L59, pool NONE and serial
        /// 77A9.
        /// </summary>
        public static readonly Regex UnownedDiskMatcher = new Regex(
            @"# SYSCONFIG-R: disk matching
            # Test data: http://asupdata.example/asupdw/asupEmails/20090808/AE2009080810520/UNOWNED-DISKS
            #
            # ===== UNOWNED-DISKS =====
            #   DISK       OWNER                  POOL   SERIAL NUMBER   
            # ------------ -------------          -----  -------------   
            # 0a.0L58      Not Owned              NONE   7701088600A8        
            # 0c.0L59      Not Owned              NONE   7701088600A9        
            # 0c.0L60      Not Owned              NONE   7701088600AA

            \s*(?<device>\S+)
            \s+(?<owner>Not\s+Owned)
            \s+(?<pool>\S+)
            \s+(?<serial>(Not\s+available\.?)|(((\d+)\s+)?([A-Z0-9-]+)))", RegexOptions.IgnorePatternWhitespace);
    }
}
