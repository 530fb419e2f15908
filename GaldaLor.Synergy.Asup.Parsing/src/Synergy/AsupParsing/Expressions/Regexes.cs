/*
 * Holds one shared, read-only Regex per report section. The patterns use IgnorePatternWhitespace,
 * so whitespace in a pattern is ignored and "#" starts a comment that runs to the end of the line;
 * sample section lines sit in those comments. Parsers read the captures by group name.
 */
using System.Text.RegularExpressions;

namespace GaldaLor.Synergy.Asup.Parsing.Expressions
{
	public static class AsupInfo
	{
		/// <summary>
		/// Every line here except the last is a comment under IgnorePatternWhitespace, which leaves
		/// a lone colon as the whole pattern, matching each colon in a "key:value" line.
		/// </summary>
		public static readonly Regex LineSplitter = new Regex(
@"# asup_info
		    # Test data: http://asup-archive.example/asupdw/asupEmails/20090101/AE200901015/asup_info
		    #
		    # system_id:0118059971
		    # sys_model:FAS6080
		    # p0_system_id:0118059813
		    # sys_serialno:30010781
		    # hostname:filer01
		    # p0_hostname:filer02
		    # sys_version:7.2.4P5
		    :", RegexOptions.IgnorePatternWhitespace);
	}

	public static class QtreeStatus
	{
		/// <summary>
		/// Matches from the start of the line. Volume and style are required, and style must be
		/// unix, ntfs or mixed. Tree, oplocks, status and ID are each optional.
		/// </summary>
		public static readonly Regex LineSplitter = new Regex(
@"# qtree status
            # Test data: http://asup-archive.example/asupdw/asupEmails/20090808/AE2009080810007/QTREE-STATUS
            #
            # Volume   Tree     Style Oplocks  Status    ID  
            # -------- -------- ----- -------- --------- ----
            # vol0              unix  enabled  normal    0   
            # sample_win_vms          unix  enabled  normal    0   
            # sample_win_vms assetmgt unix  enabled  normal    16  
            # sample_win_vms bes1     unix  enabled  normal    10  
            # sample_win_vms bes2     unix  enabled  normal    19  
            # sample_win_vms home1    unix  enabled  normal    13  
            # oplocks, status, ID and tree might not be present.
            ^(?<vol>\S+)
            (?:\s+(?<tree>\S+))?
            \s+(?<style>unix|ntfs|mixed)
            (?:\s+(?<oplocks>enabled|disabled))?
            (?:\s+(?<status>\S+))?
            (?:\s+(?<ID>\d+))?
            ", RegexOptions.IgnorePatternWhitespace);
	}

	public static class SysConfigD
	{
		/// <summary>
		/// Not anchored. Shelf and bay are digits, "?" or "-". The port is optional, written as FC
		/// or SA followed by A–B or a digit. The serial is either the phrase "Not available" with
		/// an optional period, or an optional number and whitespace followed by uppercase letters,
		/// digits and hyphens.
		/// </summary>
		public static readonly Regex DiskMatcher = new Regex(
@"# SYSCONFIG-D
            # Test data: http://asup-archive.example/asupdw/asupEmails/20090101/AE200901015/SYSCONFIG-D
            #
            # ===== SYSCONFIG-D =====
            # Device          HA    SHELF BAY CHAN    Disk Vital Product Information
            # ----------      --------------- -----   ------------------------------
            # 5a.16           5a    1   0     FC:A    VAVX1LDA
            # 5a.17           5a    1   1     FC:A    VAVX0MSA
            # 2a.18           2a    1   2     FC:B    VAVWT77A
            # 5a.19           5a    1   3     FC:A    VAVX1JLA
            # 5a.20           5a    1   4     FC:A    VAVX5X7A
            # 0c.00.0         0c    0   0     SA:2    J8WW8J3C
            (?<device>\S+) # Device: 5a.16
            \s+(?<ha_channel>[0-9]+[a-z]?) # HA: 5a
            \s+(?<shelf>([0-9]+)|\?|\-) # SHELF: 1
            \s+(?<bay>([0-9]+)|\?|\-) # BAY: 0
            (\s+(?<disk_port>(?:FC|SA):([A-B]|[0-9])))? # CHAN: FC:B or SA:2
            \s+(?<serial>(Not\s+available\.?)|((\d+)\s+)?([A-Z0-9-]+))",
            RegexOptions.IgnorePatternWhitespace);

		/// <summary>
		/// Anchored at the end of the line. The leading space is dropped because of
		/// IgnorePatternWhitespace.
		/// </summary>
		public static readonly Regex LookForDeviceEndsWithL09 = new Regex(
			@" SYD_SAN32M2_SW1:3.127L0L[0-9]+$",
			RegexOptions.IgnorePatternWhitespace);
	}
}
