/*
 * Patterns for SYSCONFIG-A disk lines and host adapter slot lines; the # text is pattern comments.
 */
using System.Text.RegularExpressions;

namespace GaldaLor.Synergy.Asup.Parsing.Expressions
{
    public static class SysConfigA
    {
        /// <summary>
        /// A disk line gives device number, colon, vendor, model, three more columns and a serial
        /// in parentheses. The serial is either "Not available" or an optional number and space
        /// followed by uppercase letters, digits or dashes.
        /// </summary>
        public static readonly Regex LookForDiskDetails = new Regex(
@"# SYSCONFIG-D
            # Test data: http://asupdata.example/asupdw/asupEmails/20090101/AE200901015/SYSCONFIG-A
            #
            # 16  : GALDALOR   X276_FAL9E288F10 NA05 272.0GB 520B/sect (DH07P840B7WL)
            # 17  : GALDALOR   X276_FAL9E288F10 NA05 272.0GB 520B/sect (DH07P840B7ML)
            ^(\s+)?(?<device_number>\S+) # 16
            (\s+)?(?<col2>:) # :
            \s+(?<vendor>(?!Tape:)(?!Medium\s+Changer:)\S\S+|COMPAQ) # GALDALOR
            \s+(?<model_identifier>\S+) # X276_FAL9E288F10
            \s+(?<col5>\S+) # NA05
            \s+(?<col6>\S+) # 272.0GB
            \s+(?<col7>\S+) # 520B/sect
            \s+\((?<serial>(Not\s+available\.?)|(((\d+)\s+)?([A-Z0-9-]+)))\) # (DH07P840B7WL)", RegexOptions.IgnorePatternWhitespace);

        /// <summary>
        /// "slot 2: X Host Adapter 0a " yields slot 2, adapter_type X and channel 0a. Whitespace
        /// must follow the channel.
        /// </summary>
        public static readonly Regex HostAdapterChannel = new Regex(@"slot\s
            (?<slot>\d+):\s+
            (?<adapter_type>.+)\s+
            Host\sAdapter\s+
            (?<channel>[0-9]+[a-z]?)\s+", RegexOptions.IgnorePatternWhitespace);
    }
}
