/*
 * Patterns for the INITIATOR-GROUPS section. Under IgnorePatternWhitespace, the lines starting
 * with # are pattern comments, not text to match.
 */
using System;
using System.Text.RegularExpressions;

namespace GaldaLor.Synergy.Asup.Parsing.Expressions
{
    public static class InitiatorGroups
    {
        /// <summary>
        /// "HOSTGRP01 (FCP):" gives igroup_name HOSTGRP01 and igroup_type FCP. The ostype part is
        /// optional, so os_type may be empty.
        /// </summary>
        public static readonly Regex LookForIGroupNameAndType = new Regex(@"# INITIATOR-GROUPS
              # Test data: http://asupdata.example/asupdw/asupEmails/20090808/AE2009080810371/INITIATOR-GROUPS
              # ESX (FCP) (ostype: default):
              # or HOSTGRP01 (FCP):
                (?<igroup_name>\S+)
                \s+\((?<igroup_type>\S+)\)
                (\s+\(ostype:\s+(?<os_type>\S+)\))?
            ", RegexOptions.IgnorePatternWhitespace);

        public static readonly Regex LookForIGroupOSType = new Regex(@"# INITIATOR-GROUPS
              # Test data: http://asupdata.example/asupdw/asupEmails/20090808/AE2009080810371/INITIATOR-GROUPS
                OS\s+Type\:\s+(?<os_type>\S+)
            ", RegexOptions.IgnorePatternWhitespace);

        /// <summary>
        /// A member line needs whitespace before the name, followed by a login state in
        /// parentheses: either "not logged in" or "logged in on:" followed by words.
        /// </summary>
        public static readonly Regex LookForIGroupMembers = new Regex(@"# INITIATOR-GROUPS
              # Test data: http://asupdata.example/asupdw/asupEmails/20090808/AE2009080810371/INITIATOR-GROUPS
                ^(\s+)?(Member\:)?
                \s+(?<igroup_member>\S+)
                \s+\(((not\s+logged\s+in)|(logged\s+in\s+on:\s+(((\S+(\s+))+)?)?(\S+)))\)
            ", RegexOptions.IgnorePatternWhitespace);
    }
}
