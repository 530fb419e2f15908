/*
 * Turns a parsed support-data model into the plug-in's StorageSystem objects. The PortableModel
 * extension hands the work to GenerateStorageSystem. The StorageSystem extensions fill a single
 * system from rows of the model: drive counts by size label and role, licenses from a
 * comma-delimited list, aggregates with space, RAID and drive-type data, and volumes with space,
 * thin-provisioning, LUN, snapshot and clone data. CreateVolumes must receive every volume row in
 * one call, because clone marking runs afterwards and finds clones by name among the volumes just
 * added.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.IO;
using GaldaLor.Synergy.SEA.Model;
using GaldaLor.Synergy.Model.Portability;
using Synergy.AsupFetch;

namespace GaldaLor.Synergy.SEA.Plugin
{
	public static class ExtendsPortableModel
	{
		/// <summary>
		/// Returns only the StorageSystems collection of a GenerateStorageSystem built from the
		/// model and the metadata.
		/// </summary>
		public static System.Collections.ObjectModel.ObservableCollection<StorageSystem>
			   GenerateStorageSystem(this GaldaLor.Synergy.Model.Portability.PortableModel source, IEnumerable<AsupMetaData> asupMetaData)
		{
			return new GenerateStorageSystem(source, asupMetaData).StorageSystems;
		}
	}

	public static class ExtendsStorageSystem
	{
		/// <summary>
		/// Each drive's label comes from its exact right-sized capacity in KiB, and its role then
		/// picks the counter. A capacity matching no listed value and above the last bound is not
		/// counted. Every exact value lies well above that bound, so no drive is counted under two
		/// labels.
		/// </summary>
		public static void PopulateDiskDetails(this StorageSystem storageSystem, IEnumerable<PortableModel.DiskDriveRow> drives)
		{
			foreach(var disk in drives)
			{
                if (disk.ImportedRightSizedCapacity_KiB == 428032000)
                    AddDriveByRoleAndSize(storageSystem, "450GB", disk.Role);
				if (disk.ImportedRightSizedCapacity_KiB == 216450880)
					AddDriveByRoleAndSize(storageSystem, "250GB", disk.Role);
				if (disk.ImportedRightSizedCapacity_KiB == 139264000)
					AddDriveByRoleAndSize(storageSystem, "144GB", disk.Role);
				if (disk.ImportedRightSizedCapacity_KiB == 1736157184)
					AddDriveByRoleAndSize(storageSystem, "2000GB", disk.Role);
				if (disk.ImportedRightSizedCapacity_KiB == 867897088)
					AddDriveByRoleAndSize(storageSystem, "1000GB", disk.Role);
				if (disk.ImportedRightSizedCapacity_KiB == 278528000)
					AddDriveByRoleAndSize(storageSystem, "300GB", disk.Role);
				if (disk.ImportedRightSizedCapacity_KiB == 280985600)
					AddDriveByRoleAndSize(storageSystem, "320GB", disk.Role);
				if (disk.ImportedRightSizedCapacity_KiB == 433265792)
					AddDriveByRoleAndSize(storageSystem, "500GB", disk.Role);
				if (disk.ImportedRightSizedCapacity_KiB == 573440000)
					AddDriveByRoleAndSize(storageSystem, "600GB", disk.Role);
				if (disk.ImportedRightSizedCapacity_KiB == 69632000)
					AddDriveByRoleAndSize(storageSystem, "72GB", disk.Role);
				if (disk.ImportedRightSizedCapacity_KiB == 650809088)
					AddDriveByRoleAndSize(storageSystem, "750GB", disk.Role);
				if (Convert.ToDouble(disk.ImportedRightSizedCapacity_KiB / 1048576) <= 33.691)
					AddDriveByRoleAndSize(storageSystem, "36GB", disk.Role);
			}
		}
		
		/// <summary>
		/// Each non-empty key of the parsed list becomes one License. A value containing "expired"
		/// means temporary and unlicensed; "expires" or "site" means temporary but licensed;
		/// anything else means licensed and permanent.
		/// </summary>
		public static void PopulateLicenses(this StorageSystem storageSystem, string license)
		{
			var temp = new CommaDelimitedDictionary(license);
			
			foreach(var lic in temp)
			{
				if(!string.IsNullOrEmpty(lic.Key))
				{
					var licensedValue = lic.Value;
				var isTemp = false;
				var isLicensed = false;
				
				// This test comes first so that an expired license is never counted as licensed.
				// All of these texts are matched case-sensitively.
				if(licensedValue.Contains("expired"))
					isTemp = true;
				else if(licensedValue.Contains("expires")  || licensedValue.Contains("site"))
				{
					isTemp = true;
					isLicensed = true;
				}
				else
					isLicensed = true;
				
				storageSystem.Licenses.Add(new License(){Name = lic.Key, IsLicensed = isLicensed, IsTemporary = isTemp});
				}
			}
		}
		
		/// <summary>
		/// Counts go into the entry that DiskDetails already holds for the label. Parity and
		/// dparity both count as parity, and any role other than parity, dparity, data or spare is
		/// ignored.
		/// </summary>
		static void AddDriveByRoleAndSize(this StorageSystem storageSystem, string raw, string role)
		{
			var diskRaw = storageSystem.DiskDetails[raw];
			if(role == "parity" || role == "dparity")
				diskRaw.Parity += 1;
			else if(role == "data")
				diskRaw.Data += 1;
			else if(role == "spare")
				diskRaw.Spare += 1;
		}
		
		/// <summary>
		/// One Aggregate is added per row whose available space, snapshot reserve and data usage
		/// sum to more than zero. For example, 500, 100 and 400 give AvailableInKB 600 and UsedInKB
		/// 400, while three zeros skip the row.
		/// </summary>
		public static void CreateAggregates(this StorageSystem storageSystem, IEnumerable<PortableModel.AggregateRow> aggregateRows)
		{
			foreach(var aggRow in aggregateRows)
			{
				var consumption = aggRow.AggregateConsumptionInformation;
				var total = consumption.AvailableForAdditionalData + consumption.SizeOfSnapshotReserve;
				var aggSystemTotal = (long)(total + consumption.UsedByData);
				
				if(aggSystemTotal > 0)
				{
					var aggregate = new Aggregate();
					aggregate.Name = aggRow.Name;
					aggregate.AvailableInKB = total;
					aggregate.UsedInKB = consumption.UsedByData;
					aggregate.SizeInKB = consumption.TotalSizeIncludingSnapshotReserve;
					if(!aggRow.IsCommaDelimitedOptionsNull())
					{
						var comdelOptions = new CommaDelimitedDictionary(aggRow.CommaDelimitedOptions);
						
						// The RAID type is compared after lower-casing, so "RAID_DP" also sets
						// IsRaidDP.
						if(comdelOptions.ContainsKey("raidtype") && comdelOptions["raidtype"].ToString().ToLower() == "raid_dp")
						{
							aggregate.IsRaidDP = true;
						}
					}
					
					// This serves only as a set of distinct drive types, taken from the first
					// drive of each RAID group. Groups without drives add nothing, and the set's
					// string form becomes Type.
					CommaDelimitedDictionary db = new CommaDelimitedDictionary();
					foreach (PortableModel.RaidGroupRow rgrow in aggRow.GetRaidGroupRows())
					{
						var ddrow = rgrow.GetDiskDriveRows().FirstOrDefault();
						if(ddrow != null)
						{
							var diskType = ddrow.DriveModel.DriveType;
							if(!db.ContainsKey(diskType)) {
								db.Add(diskType,string.Empty);
							}
						}
					}
					aggregate.Type = db.ToString();
					
					storageSystem.Aggregates.Add(aggregate);
				}
			}
		}
		
		public static void CreateVolumes(this StorageSystem storageSystem, IEnumerable<PortableModel.VolumeRow> volumeRows)
		{
			
			//Below for loop is to add the volumes in the list and check for any FlexClone.
			foreach(var volumeRow in volumeRows)
			{
				// Snapshot usage counts only up to the reserve, so data 100, snapshots 30 and
				// reserve 20 give volUsed 120.
				var consumption = volumeRow.VolumeConsumptionInformation;
				var volUsed = consumption.UsedByData;
				if(consumption.UsedBySnapshots < consumption.SizeOfSnapshotReserve)
				   volUsed += consumption.UsedBySnapshots;
				else
					volUsed += consumption.SizeOfSnapshotReserve;
				
				var volSystemTotal = (double)(consumption.TotalAvailableIncludingSnapshotReserve + volUsed)/1024;
				
				// Only the sign matters here, so volumes with no used or available space are left
				// out.
				if(volSystemTotal > 0)
				{
					var volume = new Volume();
					volume.Name = volumeRow.Name;
					volume.Aggregate = volumeRow.AggregateRow.Name;
					if(!volumeRow.IsProvisionedSize_BytesNull())
						volume.ProvisionedSizeInKB = volumeRow.ProvisionedSize_Bytes/1024d;
					// Options must be read first, because the consumption step reads the IsThin
					// and ThinType values set from them.
					GetVolumeDetailsFromCommaDelimitedOptions(volumeRow, volume);
					GetVolumeDetailsFromLunRows(volumeRow, volume);
					GetVolumeDetailsFromSnapShots(volumeRow, volume);
					GetVolumeDetailsFromConsumptionInformation(consumption, volUsed, volume);
					
					storageSystem.Volumes.Add(volume);
				}
				
			}
			// This runs after the loop because it looks up clone volumes by name among those just
			// added.
			storageSystem.SetCloneVolumeDetails(volumeRows);
		}
		
		/// <summary>
		/// For each row with HasClone, every trimmed, comma-separated name in ClonesName that
		/// matches a created volume is marked IsClone. Consumption figures are applied again only
		/// when some row's name equals the whole ClonesName text, reusing the volume's UsedInKB.
		/// Because IsClone is now true, the clone-only fields get filled.
		/// </summary>
		static void SetCloneVolumeDetails(this StorageSystem storageSystem, IEnumerable<PortableModel.VolumeRow> volumeRows)
		{
			var cloneVolRows = volumeRows.Where(vol => vol.HasClone);
			foreach (var cloneVolRow in cloneVolRows)
			{
				var parentCloneNamesArray = cloneVolRow.VolumeConsumptionInformation.ClonesName;
				var parentCloneNames = parentCloneNamesArray.Split(",".ToCharArray());
				foreach (var parentCloneName in parentCloneNames)
				{
				var clonedVol = storageSystem.Volumes.Where(vol => vol.Name.Equals(parentCloneName.Trim())).SingleOrDefault<Volume>();
				if (clonedVol != null)
				{
					clonedVol.IsClone = true;
					var clonedVolRow = volumeRows.Where(vol => vol.Name.Equals(cloneVolRow.VolumeConsumptionInformation.ClonesName)).FirstOrDefault<PortableModel.VolumeRow>();
					if (clonedVolRow != null)
					{
						GetVolumeDetailsFromConsumptionInformation(clonedVolRow.VolumeConsumptionInformation, clonedVol.UsedInKB, clonedVol);
					}
				}
				}
			}
		}
		
		/// <summary>
		/// DataUsedInKB subtracts the snapshot usage counted in volUsed. For example, data 100 and
		/// snapshots 15 within a reserve of 20 give volUsed 115 and DataUsedInKB 100.
		/// </summary>
		static void GetVolumeDetailsFromConsumptionInformation(ConsumptionInformation consumptionInformation, double volUsed, Volume volume)
		{
			volume.AvailableInKB = (double)consumptionInformation.TotalAvailableIncludingSnapshotReserve;
			if(consumptionInformation.UsedBySnapshots > 0)
				volume.DataUsedInKB = volUsed - Math.Min(consumptionInformation.UsedBySnapshots, consumptionInformation.SizeOfSnapshotReserve);
			else
				volume.DataUsedInKB = volUsed;
			volume.UsedInKB = volUsed;
			volume.IsDeduped = consumptionInformation.Deduped;
			volume.SavedInKB = (double)consumptionInformation.Saved;
			volume.SavedPct = (double)consumptionInformation.SavedPct;
			volume.UsedBySnapshotInKB = (double)consumptionInformation.UsedBySnapshots;
			volume.LunReservedInKB = (double)consumptionInformation.LunReserved;
			volume.SizeInKB = (double)consumptionInformation.TotalSizeIncludingSnapshotReserve;
			// Clone usage and allocation are recorded only for clones and for thin volumes whose
			// ThinType is "none"; "file" thin volumes skip them.
			if(volume.IsClone || (volume.IsThin && !string.IsNullOrEmpty(volume.ThinType) && volume.ThinType.Equals("none")))
			{
				volume.CloneUsedInKB = (double)consumptionInformation.UsedIncludingMetadataToMaintainFlexibleVolume; 
				volume.CloneAllocatedInKB = (double)consumptionInformation.Allocated;
			}
		}

		/// <summary>
		/// Snapshots carry only a month name and a day, so each one is dated in the current year.
		/// SnapDays keeps the largest age, which is that of the oldest snapshot. SnapVault and
		/// SnapMirror become true if any snapshot has them.
		/// </summary>
		static void GetVolumeDetailsFromSnapShots(PortableModel.VolumeRow volumeRow, Volume volume)
		{
			var snapShotsInVolume = volumeRow.ImportedSnapShotsDetails;
			var lastSnapDays = new TimeSpan();
			long snapDays = 0;
			bool isSnapVault = false;
			bool isSnapMirror = false;
			var applicationType = string.Empty;
			
			// With no snapshot details, NumberOfSnaps is left unchanged and the other fields get
			// zero, false and an empty application.
			if(snapShotsInVolume != null)
			{
			volume.NumberOfSnaps = snapShotsInVolume.Count();
			foreach (var snapShotInfo in snapShotsInVolume) 
			{
				var today = DateTime.Today;
				var monthIndex = Utility.MonthIndexByName(snapShotInfo.Month);
				
				var snapDate = new DateTime(today.Year, monthIndex, Math.Min(Convert.ToInt16(snapShotInfo.Day), DateTime.DaysInMonth(today.Year, monthIndex)));
				lastSnapDays = today - snapDate;
				if(lastSnapDays.Days > 0)
				{
					if(snapDays == 0 || snapDays < lastSnapDays.Days)
						snapDays = lastSnapDays.Days;
				}
				else
				{
					// A date later in the year than today, or today itself, is moved back one
					// year, so a snapshot taken today counts as about a year old.
					snapDate = new DateTime(today.Year - 1, monthIndex, Math.Min(Convert.ToInt16(snapShotInfo.Day), DateTime.DaysInMonth(today.Year - 1, monthIndex)));
					lastSnapDays = today - snapDate;
					if(snapDays == 0 || snapDays < lastSnapDays.Days)
						snapDays = lastSnapDays.Days;
				}
				if(snapShotInfo.SnapVault && isSnapVault == false)
					isSnapVault = true;
				if(snapShotInfo.SnapMirror && isSnapMirror == false)
					isSnapMirror = true;
				
				// Markers in snapshot names tag the volume's applications. The tags build up
				// across all snapshots and set the IsSM flags below.
				if(snapShotInfo.Name.Contains("smvi_"))
					applicationType = Utility.AppendValueToString(applicationType, "VMware");
				if(snapShotInfo.Name.Contains("smo_"))
					applicationType = Utility.AppendValueToString(applicationType, "Oracle");
				if(snapShotInfo.Name.Contains("eloginfo__"))
					applicationType = Utility.AppendValueToString(applicationType, "Exchange");
				if(snapShotInfo.Name.Contains("sqlinfo__"))
					applicationType = Utility.AppendValueToString(applicationType, "MS-SQL");
				}
			}
			volume.SnapDays = snapDays;
			volume.IsSnapMirror = isSnapMirror;
			volume.IsSnapVault = isSnapVault;
			volume.Application = applicationType;
			
			if(applicationType.Contains("VMware"))
				volume.IsSMVI =  true;
			if(applicationType.Contains("Oracle"))
				volume.IsSMO =  true;
			if(applicationType.Contains("Exchange"))
				volume.IsSME =  true;
		    if(applicationType.Contains("MS-SQL"))
				volume.IsSMSQL =  true;
		}

		/// <summary>
		/// LUN sizes are summed in bytes and converted to KB at the end. A LUN counts as iSCSI or
		/// FCP by the protocol of its first mapping's igroup, compared case-insensitively. Unmapped
		/// LUNs add only to the total size.
		/// </summary>
		static void GetVolumeDetailsFromLunRows(PortableModel.VolumeRow volumeRow, Volume volume)
		{
			var lunRows = volumeRow.GetLunRows();
			double totalLunSize = 0.0;double totalISCSILunSize = 0.0;double totalFCPLunSize = 0.0;
			foreach(var lunRow in lunRows)
			{
				totalLunSize = totalLunSize + lunRow.Size_Bytes;
				// Once any LUN has space reservation off, IsLunThin stays true.
				if(!volume.IsLunThin)
				volume.IsLunThin = !lunRow.SpaceReservationIsEnabled;
				var lunMappingRows = lunRow.GetLunMappingRows();
				var protocolType = string.Empty;
				if(lunMappingRows.Length > 0)
				    protocolType = lunMappingRows[0].IGroupRow.Protocol.ToLower();
				
				if(protocolType.ToUpper().Equals("ISCSI"))
				{
					volume.NumberOfiSCSILuns = volume.NumberOfiSCSILuns + 1;
					volume.NumberOfMappedLuns = volume.NumberOfMappedLuns + 1;
					totalISCSILunSize = totalISCSILunSize + lunRow.Size_Bytes;
				}
				else if(protocolType.ToUpper().Equals("FCP"))
				{
					volume.NumberOfFCPLuns = volume.NumberOfFCPLuns + 1;
			        volume.NumberOfMappedLuns = volume.NumberOfMappedLuns + 1;
					totalFCPLunSize = totalFCPLunSize + lunRow.Size_Bytes;
				}
			}

			volume.LunFullSizeInKB = totalLunSize/1024;
			volume.SizeOfFCPLunsInKB = totalFCPLunSize/1024;
			volume.SizeOfiSCSILunsInKB = totalISCSILunSize/1024;
            var volumeType = "NAS";
			// SAN or NAS is decided by ContainsLUNs, not by the loop above.
			if(ExtendsVolumeRow.ContainsLUNs(volumeRow))
			     volumeType = "SAN";//Should not need an else, Its default for volume.
			
			volume.Type = volumeType;
		}

		/// <summary>
		/// The guarantee value is compared case-sensitively, unlike flexcache and the snaplock
		/// options, which are lower-cased first. SnapLock is set when either snaplock option is
		/// "on".
		/// </summary>
		static void GetVolumeDetailsFromCommaDelimitedOptions(PortableModel.VolumeRow volumeRow, Volume volume)
		{
			if(!volumeRow.IsCommaDelimitedOptionsNull())
			{
				var comdelOptions = new CommaDelimitedDictionary(volumeRow.CommaDelimitedOptions);
				
				if(comdelOptions.ContainsKey("guarantee"))
				{
					var option = comdelOptions["guarantee"].ToString();
					
					if(option == "none" || option == "file" || option == "volume(disabled)")
					{
						volume.IsThin = true;
						if(option == "none" || option == "volume(disabled)")
							volume.ThinType = "none";
						else
							volume.ThinType = "file";
					}
				}
				
				if(comdelOptions.ContainsKey("flexcache") && comdelOptions["flexcache"].ToString().ToLower() == "on")
				{
					volume.IsFlexCache = true;
				}
				
				if(comdelOptions.ContainsKey("snaplock_compliance") || comdelOptions.ContainsKey("snaplock_enterprise"))
				{
					if((comdelOptions.ContainsKey("snaplock_compliance") && comdelOptions["snaplock_compliance"].ToString().ToLower() == "on") || (comdelOptions.ContainsKey("snaplock_enterprise") && comdelOptions["snaplock_enterprise"].ToString().ToLower() == "on"))
					{
						volume.IsSnapLock = true;
					}
				}
			}
		}
	}
}
