/*
 * Patterns for the SYSCONFIG-HARDWARE-IDS section and for version strings.
 */
using System.Text.RegularExpressions;

namespace GaldaLor.Synergy.Asup.Parsing.Expressions
{
    public static class SysConfigHardwareIds
    {
        /// <summary>
        /// Reads six fields separated by whitespace; the second field is captured only as an
        /// unnamed group.
        /// </summary>
        public static readonly Regex SysConfigHardwareIdsMatcher = new Regex(@"# Test data: http://asupdata.example/asupdw/asupEmails/20090808/AE2009080810315/SYSCONFIG-HARDWARE-IDS
            #===== SYSCONFIG HARDWARE IDS =====
            #FAS3070 7 3 0x1275 0x0006 1
            #FAS3070 2 2 0x1000 0x0646 0
            #FAS3070 2 1 0x1000 0x0646 0
            
            (?<model>\S+)
            \s*(\d+)
            \s*(?<slot>\d+)
            \s*(?<vendor_number>\S+)
            \s*(?<device_number>\S+)
            \s*(?<sub_number>\S+)", RegexOptions.IgnorePatternWhitespace);

        /// <summary>
        /// "7.3.2" yields major 7, minor 3, build 2 and an empty revision.
        /// </summary>
        public static readonly Regex ModelVersion = new Regex(@"# 7.3.2
            (?<version>(?<major>\d+)\.(?<minor>\d+)(\.(?<build>\d+))?(\.(?<revision>\d+))?)", RegexOptions.IgnorePatternWhitespace);
    }
}
