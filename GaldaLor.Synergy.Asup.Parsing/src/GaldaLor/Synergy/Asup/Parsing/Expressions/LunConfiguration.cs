/*
 * Patterns for the LUN-CONFIGURATION section (lun show -v); the # lines are pattern comments.
 */
using System.Text.RegularExpressions;

namespace GaldaLor.Synergy.Asup.Parsing.Expressions
{
    public static class LunConfiguration
    {
        /// <summary>
        /// A LUN's first line: path (volume, optional qtree, name) and size in bytes.
        /// </summary>
        public static readonly Regex LookForLunConfiguration = new Regex(@"# LUN-CONFIGURATION
            #        /vol/vol2/q1/lun0             20g (21474836480)   (r/w, online, mapped)
            ^\s*(?<path>/vol/(?<vol>[^/\s]+)/(?:(?<qtree>[^/\s]+)/)?[^/\s]+)
            \s+\S+
            \s+\((?<size>\d+)\)", RegexOptions.IgnorePatternWhitespace);

        public static readonly Regex LookForLunConfigurationDetails = new Regex(@"# LUN-CONFIGURATION
            #                Space Reservation: enabled
            #                Multiprotocol Type: windows
            #                Maps: win_hosts=0 esx_hosts=1
            ^\s*(?:Space\s+Reservation:\s+(?<spaceRes>\S+)
              |Multiprotocol\s+Type:\s+(?<multiprotocolType>\S+)
              |Maps:\s+(?<igroup_mapping>.+))", RegexOptions.IgnorePatternWhitespace);

        /// <summary>
        /// Splits "win_hosts=0 esx_hosts=1" into its mappings, and a mapping into igroup and LUN id.
        /// </summary>
        public static readonly Regex LUNMappingsLineSplitter = new Regex(@"\s+");

        public static readonly Regex LUNGroupMappingLineSplitter = new Regex(@"=");
    }
}
