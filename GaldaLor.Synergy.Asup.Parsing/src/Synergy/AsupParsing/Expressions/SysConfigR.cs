/*
 * Holds regular expressions for the RAID layout section: one each for disk lines, aggregate or
 * traditional volume headers, plex headers and RAID group headers, plus a splitter for
 * comma-separated status words. All use IgnorePatternWhitespace, so '#' begins a comment and
 * layout whitespace is ignored, and none is anchored.
 */
using System.Text.RegularExpressions;


namespace GaldaLor.Synergy.Asup.Parsing.Expressions
{
    /// <summary>
    /// DiskMatcher needs one of the listed role words, then device, HA channel, shelf and bay;
    /// shelf and bay may be '?' or '-'. The channel column is optional, pool is '-', 0 or 1, and
    /// RPM may be N/A. Sizes are read as MB/blocks pairs, so "272000/557056000" gives used_mb
    /// 272000 and used_blks 557056000. PlexMatcher and RaidGroupMatcher take the path apart:
    /// "/aggr0/plex0/rg0" gives vol_or_aggr_name "aggr0", plex_number 0 and rg_number 0.
    /// </summary>
    public static class SysConfigR
    {
        // language=regexp
        public static readonly Regex DiskMatcher =
            new Regex(@"# SYSCONFIG-R: disk matching
            # Test data: http://testdata.example/asupdw/asupEmails/20090101/AE200901015/SYSCONFIG-R
            #
            # RAID Disk	Device	HA  SHELF BAY CHAN Pool Type  RPM  Used (MB/blks)    Phys (MB/blks)
            # 0b    1   2   FC:B   -  FCAL 10000 272000/557056000  280104/573653840 
            # optional whitespace at beginning of line
            (?<role>spare|data|dparity|parity|failed|partner) # RAID Disk: parity
            \s+(?<deviceName>\S+) # Device: 0b.16, 0c.00.01
            \s+(?<ha_channel>[0-9]+[a-z]?) # HA: 0b
            \s+(?<shelf>([0-9]+)|\?|\-) # SHELF: 1
            \s+(?<bay>([0-9]+)|\?|\-) # BAY: 0
            (\s+(?<disk_port>(?:FC|SA):([A-B]|[0-9])))? # CHAN: FC:B or SA:2
            \s+(?<pool>(?:-)|(?:0|1)) # POOL: -
            \s+(?<type>[A-Z]+) # TYPE: FCAL
            \s+(?<rpm>([0-9]+)|N/A) # RPM: 10000
            \s+(?<used_mb>[0-9]+)/(?<used_blks>[0-9]+) # Used (MB/blks): 272000/557056000
            \s+(?<phys_mb>[0-9]+)/(?<phys_blks>[0-9]+) # Phys (MB/blks): 280104/573653840
            ", RegexOptions.IgnorePatternWhitespace);
        
        /// <summary>
        /// The keyword is followed by \s*, so no space is required before the name. "Volume oldroot
        /// (online, raid4) (block checksums)" gives aggr_or_tradvol "Volume", aggr_name "oldroot",
        /// status "online, raid4" and other_status "block checksums".
        /// </summary>
        public static readonly Regex AggregateMatcher =
            new Regex(@"# SYSCONFIG-R: aggregate matching
            # Test data: http://testdata.example/asupdw/asupEmails/20090101/AE200901015/SYSCONFIG-R
            #
            # Aggregate aggr0 (online, raid_dp) (block checksums)
            # Volume oldroot (online, raid4) (block checksums)
            \s*(?<aggr_or_tradvol>Aggregate|Volume)
            \s*(?<aggr_name>[A-Za-z0-9_]+)
            \s+\(
            (?<status>[^)]*)
            \)\s+\(
            (?<other_status>[^)]*)
            \)", RegexOptions.IgnorePatternWhitespace);

        // language=regexp
        public static readonly Regex PlexMatcher =
            new Regex(@"# SYSCONFIG-R: plex matching
            # Test data: http://testdata.example/asupdw/asupEmails/20090101/AE200901015/SYSCONFIG-R
            #
            # Plex /oldroot/plex0 (online, normal, active)
            Plex
            \s+
            (?<plex_name> # /aggr0/plex0
            /(?<vol_or_aggr_name>[A-Za-z0-9_]+) # aggr0
            /plex(?<plex_number>[0-9]+) # plex0
            )
            \s+\(
            (?<plex_status>[^)]*) # plex status in brackets - comma separated
            \)", RegexOptions.IgnorePatternWhitespace);

        // language=regexp
        public static readonly Regex RaidGroupMatcher =
            new Regex(@"# SYSCONFIG-R: RAID group matching
            # Test data: http://testdata.example/asupdw/asupEmails/20090101/AE200901015/SYSCONFIG-R
            # 
            # RAID group /aggr0/plex0/rg0 (normal)
            RAID\s+group # RAID group, except that it's not always a space between the words
            \s+
            (?<rg_name> # /aggr0/plex0/rg0
            /(?<vol_or_aggr_name>[A-Za-z0-9_]+) # aggr0
            /plex(?<plex_number>[0-9]+) # plex0
            /rg(?<rg_number>[0-9]+) # rg0
            )
            \s+\(
            (?<rg_status>[^)]*) # RAID group status in brackets - comma separated
            \)", RegexOptions.IgnorePatternWhitespace);

        /// <summary>
        /// Splits a status group on commas plus any following whitespace, so "online, raid_dp"
        /// becomes "online" and "raid_dp".
        /// </summary>
        public static readonly Regex CommaSeparatedWordSplitter = new Regex(@"# SYSCONFIG-R: comma separated words
            #
            # online, raid_dp
            # block checksums
            ,\s*", RegexOptions.IgnorePatternWhitespace);
    }
}
