/*
 * Reads two report sections into PortableModel rows for SendingController: the RAID layout and the
 * unowned-disk list (the volume status parser now stands in ParsesVolStatus.cs). Each parser is a small state machine. The base class
 * feeds it lines through NextLineHandler, and each handler swaps in the next one when it sees a
 * section header or the end of a block. ParsesUnownedDisks creates DiskDrive rows keyed by serial
 * number and registers device names on them. ParsesSysConfigR then looks disks up by those device
 * names and throws on a name it cannot find, so disk rows must already exist when it runs.
 * Aggregates are shared by name and controller, so either the RAID parser or the volume parser can
 * create one first.
 */
using System;
using System.Collections.Generic;
using System.Linq.Expressions;
using System.Runtime.CompilerServices;
using System.Text.RegularExpressions;
using System.Diagnostics;
using System.Linq;
using AggregateRow = com.galdalor.pelnevan.synergy.ModelPortability.PortableModel.AggregateRow;
using RaidGroupRow = com.galdalor.pelnevan.synergy.ModelPortability.PortableModel.RaidGroupRow;
using DiskDriveRow = com.galdalor.pelnevan.synergy.ModelPortability.PortableModel.DiskDriveRow;
using VolumeRow = com.galdalor.pelnevan.synergy.ModelPortability.PortableModel.VolumeRow;

namespace Synergy.AsupParsing
{
	/// <summary>
	/// Walks aggregate, then plex, then RAID group and disk lines, and keeps the current aggregate,
	/// plex and RAID group in fields so that each disk line can be tied to them.
	/// </summary>
	public class ParsesSysConfigR : ParsesAsupSections
	{
		/// <summary>
		/// Maps a device name to its disk row. It is built once, on the first disk lookup, so rows
		/// or devices registered after that lookup are not seen.
		/// </summary>
		Dictionary<string, DiskDriveRow> driveCache;
		/// <summary>
		/// Id of the aggregate whose lines are being read, used as the parent of the RAID groups
		/// that follow.
		/// </summary>
		int aggregateId;
		/// <summary>
		/// Keeps its last value when a plex line carries no number, and starts at 0.
		/// </summary>
		int plexNumber;
		/// <summary>
		/// Id of the current RAID group. Disk lines give it to non-spare disks, and it stays 0
		/// until the first RAID group line.
		/// </summary>
		int raidGroupId;
		/// <summary>
		/// Values from one disk line, written in ExtractRaidGroupAndDiskDetail and read at once by
		/// SetColumnsValueOfDiskDriveRow.
		/// </summary>
		string device;
		string role;
		decimal importedRightSizedCapacityKiB;
		decimal importedPhysicalCapacityKiB;
		decimal driveSpeed;
		
		public ParsesSysConfigR(AsupParser parser, string sysConfigR)
			: base(parser, sysConfigR)
		{
			// Parsing starts by looking for an aggregate header.
			NextLineHandler = LookForAggregateDetails;
		}
		
		/// <summary>
		/// A null line is ignored and the handler is left unchanged.
		/// </summary>
		void LookForAggregateDetails (string line)
		{
			if (line == null) {
				return;
			}
			ExtractAggregateDetail(line);
		}
		
		void LookForPlexDetails (string line)
		{
			if (line == null) {
				return;
			}
			ExtractPlexDetail(line);
		}

		void LookForRaidGroupDetails (string line)
		{
			if (line == null) {
				return;
			}
			ExtractRaidGroupAndDiskDetail(line);
		}
		
		void ExtractAggregateDetail (string line)
		{
			// When a line is not an aggregate header it is tried as a plex line, so a second plex
			// of the same aggregate is still picked up after its disk list.
			var match = Expressions.SysConfigR.AggregateMatcher.Match(line);
			if (!match.Success) {
				ExtractPlexDetail(line);
				return;
			}
			
			var aggregateName = match.Groups["aggr_name"].Value.Trim();
			var statusLine = match.Groups["status"].Value.Trim();
			// The status is checked before any row is created, so a failed aggregate stops parsing
			// without adding a row.
			CheckAggregateStatusForFailed(aggregateName,statusLine);
			
			CreateAggregateRowIfNotExist(aggregateName);
			
			NextLineHandler = LookForPlexDetails;
		}

		void CheckAggregateStatusForFailed (string name, string status)
		{
			// Status is split on commas, lowercased and trimmed, and whole entries are compared. For
			// example, "failed" or "Partial" throws, while "online,raid_dp" passes.
			var statuses = status.ToLower().Split(",".ToCharArray()).Select(s => s.Trim()).ToArray();
			if (statuses.Contains("failed") || statuses.Contains("partial")) {
				throw Messenger.MakeFailureException("Failed/Partial aggregate found: {0}", name);
			}
		}

		/// <summary>
		/// Reuses a row with the same name on the same controller, such as one the volume parser
		/// already created, so an aggregate never appears twice.
		/// </summary>
		void CreateAggregateRowIfNotExist (string aggregateName)
		{
			var aggregateRow = FindAggregateOnOurController (aggregateName);
			if (aggregateRow == null) {
				aggregateRow = PortableModel.Aggregate.NewAggregateRow();
				aggregateRow.Name = aggregateName;
				aggregateRow.ControllerId = this.SendingController.ControllerId;
				PortableModel.Aggregate.AddAggregateRow(aggregateRow);
			}
			this.aggregateId = aggregateRow.AggregateId;
		}

		AggregateRow FindAggregateOnOurController (string aggrName)
		{
			// Name matching uses string.Equals, so it is case-sensitive, and the first match wins.
			var aggregates = from a in PortableModel.Aggregate.Cast<AggregateRow>()
					where a.ControllerId == SendingController.ControllerId
					select a;
			return (from a in aggregates where a.Name.Equals(aggrName) select a).FirstOrDefault();
		}
		
		void ExtractPlexDetail (string line)
		{
			var match = Expressions.SysConfigR.PlexMatcher.Match(line);
			if (!match.Success) {
				return;
			}
			// An empty plex number leaves plexNumber as it was.
			if (!string.IsNullOrEmpty(match.Groups["plex_number"].Value.Trim())) {
				plexNumber = Convert.ToInt32(match.Groups["plex_number"].Value.Trim());
			}
			NextLineHandler = LookForRaidGroupDetails;
		}
		
		void ExtractRaidGroupAndDiskDetail (string line)
		{
			var raidGroupMatch = Expressions.SysConfigR.RaidGroupMatcher.Match(line);
			// Both patterns are tried. If both match, the RAID group match wins and the line is
			// not treated as a disk.
			var diskMatch = Expressions.SysConfigR.DiskMatcher.Match(line);

			if (raidGroupMatch.Success) {
				// A RAID group line with an empty number leaves raidGroupId unchanged, so the
				// following disks join the previous group.
				if (!string.IsNullOrEmpty(raidGroupMatch.Groups["rg_number"].Value.Trim())) {
					//  Line contains a raidgroup number, so extract that number
					var raidGroupNumber = Convert.ToInt32(raidGroupMatch.Groups["rg_number"].Value.Trim());
					CreateRaidGroupRowIfNotExist (raidGroupNumber);
				}
			} else if (diskMatch.Success) {
				//  Line contains disk details
				device = diskMatch.Groups["deviceName"].Value.Trim();
				role = diskMatch.Groups["role"].Value.Trim();
				// The speed is kept raw here and divided by 1000 when it is stored on the row.
				driveSpeed = ConvertStringToDecimal(diskMatch.Groups["rpm"].Value.Trim());
				// Block counts are halved to get KiB, which means 512-byte blocks. For example,
				// "560000" blocks gives 280000 KiB.
				importedRightSizedCapacityKiB = ConvertStringToDecimal(diskMatch.Groups["used_blks"].Value.Trim()) / 2M;
				importedPhysicalCapacityKiB = ConvertStringToDecimal(diskMatch.Groups["phys_blks"].Value.Trim()) / 2M;					
				SetColumnsValueOfDiskDriveRow ();
			} else {
				//  Looks like the end of the RG/disk stuff and the beginning of the next aggregate entry, reset parsing to "look for aggregate details" phase
				CheckLineForVirtualSwitchAndRefuseParsingIfSo(line);
				LookForAggregateDetails(line);
			}
		}
		
		/// <summary>
		/// Any parse failure, including an empty or missing column, gives 0 rather than an error.
		/// The parse follows the current culture's number format.
		/// </summary>
		decimal ConvertStringToDecimal (string value)
		{
			try {
				return decimal.Parse(value);
			} catch (Exception) {
				return 0;
			}
		}
		
		/// <summary>
		/// Groups are keyed by aggregate, plex and group number, so the same group number in two
		/// plexes gives two rows.
		/// </summary>
		void CreateRaidGroupRowIfNotExist (int raidGroupNumber)
		{
			var raidGroup = FindRaidGroupOnOurController(aggregateId,raidGroupNumber);
			if (raidGroup == null) {
				raidGroup = PortableModel.RaidGroup.NewRaidGroupRow();
				raidGroup.AggregateId = aggregateId;
				raidGroup.PlexNumber = plexNumber;
				raidGroup.RaidGroupNumber = raidGroupNumber;
				PortableModel.RaidGroup.AddRaidGroupRow(raidGroup);
			}
			raidGroupId = raidGroup.RaidGroupId;
		}
		
		/// <summary>
		/// The aggregateId parameter hides the field of the same name, while plexNumber is read
		/// from the field.
		/// </summary>
		RaidGroupRow FindRaidGroupOnOurController (int aggregateId, int raidGroupNumber)
		{
			var raidGroups = from rg in PortableModel.RaidGroup.Cast<RaidGroupRow>()
					where rg.AggregateId.Equals(aggregateId) && rg.PlexNumber.Equals(plexNumber)
					select rg;
			return (from rg in raidGroups where rg.RaidGroupNumber.Equals(raidGroupNumber) select rg).FirstOrDefault();
		}
		
		void SetColumnsValueOfDiskDriveRow ()
		{
			// Partner and failed disks are skipped before the lookup, so their device names never
			// cause the unknown-device failure.
			if (role == "partner" || role == "failed") {
				return;
			}
			var diskDriveRow = FindDiskDriveForDevice (device);
			if (diskDriveRow == null) {
				// Any other role needs a device registered for this controller, otherwise the
				// whole parse fails.
				throw Messenger.MakeFailureException("SYSCONFIG-R mentions unknown device {0}", device);
			}
			
			// Spares never get a RAID group, and a disk that already has one keeps it.
			if (role != "spare" && diskDriveRow.IsRaidGroupIdNull()) {
				diskDriveRow.RaidGroupId = raidGroupId;
			}
			
			diskDriveRow.Role = role;
			// The speed is stored in thousands of rpm, so 15000 becomes 15.
			diskDriveRow.ImportedDriveSpeed = driveSpeed / 1000M;
			diskDriveRow.ImportedRightSizedCapacity_KiB = importedRightSizedCapacityKiB;
			diskDriveRow.ImportedPhysicalCapacity_KiB = importedPhysicalCapacityKiB;
			
			// An owner set earlier is kept, and the sending controller is used only when no owner
			// is set.
			if (diskDriveRow.IsOwningControllerIdNull()) {
				diskDriveRow.OwningControllerId = SendingController.ControllerId;
			}
		}
		
		DiskDriveRow FindDiskDriveForDevice (string device)
		{
			InitializeDriveCacheIfRequired();
			// Lookup uses the default comparer, so device names must match exactly, including
			// case.
			if (driveCache.ContainsKey(device)) {
				return driveCache[device];
			}
			return null;
		}

		void InitializeDriveCacheIfRequired ()
		{
			if (driveCache != null) {
				return;
			}
			driveCache = new Dictionary<string, DiskDriveRow>();
			foreach (DiskDriveRow row in PortableModel.DiskDrive.Rows) {
				foreach (var device in row.GetDevicesForController(SendingController)) {
					// If two rows register the same device name, the row enumerated later wins.
					driveCache[device] = row;
				}
			}
		}
		
		/// <summary>
		/// Throws a refusal exception for any line containing "Virtual Switch". Only lines that end
		/// a disk list reach this check.
		/// </summary>
		void CheckLineForVirtualSwitchAndRefuseParsingIfSo (string line)
		{
			// From the Ontap 7.3.2 System Administration Guide (Chapter 4, Managing FC and SAS Adapters section, subsection "Changing the state domain roles on ethernet adapters")
			// In small awesome-looking text near the beginning:  "In releases earlier than Data ONTAP 7.3, virtual switched are not supported."
			// Nuff' said
			if (line.Contains("Virtual Switch")) {
				throw Messenger.MakeRefusalException("Virtual Switches not supported");
			}
		}
	}
	
	/// <summary>
	/// Creates or updates one disk row per serial number from the unowned-disk list and records
	/// each device name under which this controller sees the disk.
	/// </summary>
	public class ParsesUnownedDisks : ParsesAsupSections
	{
		/// <summary>
		/// Maps a serial to its disk row. It is filled from every existing DiskDrive row on the
		/// first line and extended as new rows are added.
		/// </summary>
		Dictionary<string, DiskDriveRow> seenDisksBySerial;
		
		public ParsesUnownedDisks(AsupParser parser, string unownedDisks)
			: base(parser, unownedDisks)
		{
			NextLineHandler = HandleAllLines;
		}

		internal void HandleAllLines (string line)
		{
			if (line == null) {
				return;
			}

			// The cache is built on the first non-null line, even when that line does not match.
			PrecacheSeenDisksIfNecessary();
			
			var match = Expressions.UnownedDisks.UnownedDiskMatcher.Match(line);
			if (!match.Success) {
				return;
			}
			
			var serial = match.Groups["serial"].Value.Trim();
			// A serial reading "Not available" marks a failed drive: it is warned about and no row
			// is made for it.
			if (serial.Contains("Not available")) {
				Messenger.AddWarning("Failed disk drive detected: {0}", match.Groups["device"].Value);
				return;
			}
			
			// we strip spaces from disk serial numbers read from asups.
			serial = serial.Replace(" ", string.Empty);
			
			DiskDriveRow seenDisk;
			var haveSeenDisk = false;
			// A missing serial falls to the catch block, which builds a new row that is added to
			// the table only after its device has been registered.
			try {
				seenDisk = seenDisksBySerial[serial];
				haveSeenDisk = true;
			} catch (KeyNotFoundException) {
				seenDisk = PortableModel.DiskDrive.NewDiskDriveRow();
				seenDisk.StorageSystemRow = this.SendingController.StorageSystemRow;
				seenDisk.ImportedSerialNumber = serial;
				haveSeenDisk = false;
			}

			var device = match.Groups["device"].Value.Trim();
			// "unowned" is only a default, so a role set by another section is kept.
			if (seenDisk.IsRoleNull()) {
				seenDisk.Role = "unowned";
			}
			seenDisk.RegisterDeviceForController(SendingController, device);
			
			// New rows go into both the table and the cache. A later line with the same serial
			// then registers another device on the same row instead of adding a duplicate.
			if (! haveSeenDisk) {
				PortableModel.DiskDrive.AddDiskDriveRow(seenDisk);
				seenDisksBySerial[seenDisk.ImportedSerialNumber] = seenDisk;
			}
		}
		
		void CheckLineForVirtualSwitchAndRefuseParsingIfSo (string line)
		{
			// From the Ontap 7.3.2 System Administration Guide (Chapter 4, Managing FC and SAS Adapters section, subsection "Changing the state domain roles on ethernet adapters")
			// In small awesome-looking text near the beginning:  "In releases earlier than Data ONTAP 7.3, virtual switched are not supported."
			// Nuff' said
			if (line.Contains("Virtual Switch")) {
				throw Messenger.MakeRefusalException("Virtual Switches not supported");
			}
		}
		
		void PrecacheSeenDisksIfNecessary ()
		{
			// Rows are keyed by ImportedSerialNumber, and a later row with the same serial
			// replaces an earlier one in the cache.
			if (seenDisksBySerial == null) {
				seenDisksBySerial = new Dictionary<string, DiskDriveRow>();
				foreach (DiskDriveRow row in PortableModel.DiskDrive.Rows) {
					seenDisksBySerial[row.ImportedSerialNumber] = row;
				}
			}
		}		
	}
}
