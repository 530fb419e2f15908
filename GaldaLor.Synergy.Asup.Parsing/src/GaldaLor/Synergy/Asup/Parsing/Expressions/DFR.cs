/*
 * Patterns for volume rows of DF-R output, with sizes in kilobytes; the # lines inside the
 * patterns are comments.
 */
using System.Text.RegularExpressions;

namespace GaldaLor.Synergy.Asup.Parsing.Expressions
{
    public class DFR
    {
        public DFR()
        {
        }

        /// <summary>
        /// The path must end in a slash followed by whitespace, so snapshot rows do not match here.
        /// For "/vol/vol0/ 25165824 1557908 23607916 0 /vol/vol0/", vol is vol0, size 25165824,
        /// used 1557908, avail 23607916, reserved 0 and mountedon /vol/vol0/.
        /// </summary>
        public static readonly Regex LookForVolumeDetails = new Regex(
          @"# DF
              # Test data: http://asup-archive.example/asupdw/asupEmails/20090808/AE2009080810007/DF-R
              # ===== DF-R =====
              # Filesystem              kbytes       used      avail   reserved  Mounted on
              # /vol/vol0/            25165824    1557908   23607916          0  /vol/vol0/
              # /vol/scratchy_jdoe_win_vms/  524288076  220425152  303862924          0  /vol/scratchy_jdoe_win_vms/

              ^(/vol/)(?<vol>(\S+))/
                \s+(?<size>\d+)
                \s+(?<used>\d+)
                \s+(?<avail>\d+)
                \s+(?<reserved>\S+)
                \s+(?<mountedon>\S+)", RegexOptions.IgnorePatternWhitespace);

        /// <summary>
        /// Reserved must be digits here, and mountedon captures only the name between /vol/ and
        /// /.snapshot, e.g. vol0.
        /// </summary>
        public static readonly Regex LookForVolumeSnapshotDetails = new Regex(
          @"# DF
              # Test data: http://asup-archive.example/asupdw/asupEmails/20090808/AE2009080810007/DF-R
              # ===== DF-R =====
              # Filesystem              kbytes       used      avail   reserved  Mounted on
              # /vol/vol0/            25165824    1557908   23607916          0  /vol/vol0/
              # /vol/scratchy_jdoe_win_vms/  524288076  220425152  303862924          0  /vol/scratchy_jdoe_win_vms/
              # /vol/vol0/.snapshot    6291456    3662580    2628876          0  /vol/vol0/.snapshot

              ^(/vol/)(?<vol>(\S+))/.snapshot
                \s+(?<size>\d+)
                \s+(?<used>\d+)
                \s+(?<avail>\d+)
                \s+(?<reserved>\d+)
                \s+(/vol/)(?<mountedon>(\S+))/.snapshot", RegexOptions.IgnorePatternWhitespace);
    }
}
