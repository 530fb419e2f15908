/*
 * Extension methods on DriveType give each drive type a root-selection rank, its RAID bounds, its
 * supported RAID types and the smallest drive count a new aggregate can use. The default RAID type
 * is the first supported type, and the minimum aggregate size is that type's parity count plus one
 * data drive.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GaldaLor.Synergy.CommonMath.RAID;
using GaldaLor.Synergy.Data;

namespace GaldaLor.Synergy.CommonMath
{
  public static class ExtendsDriveType
  {
    /// <summary>
    /// FC_SAS ranks highest (5) and SSD lowest (2); any drive type not listed throws
    /// ArgumentException.
    /// </summary>
    public static int GetRootPreference(this DriveType driveType)
    {
      switch (driveType)
      {
        case DriveType.FC_SAS:
          return 5;
        case DriveType.LUN:
          return 4;
        case DriveType.SATA:
          return 3;
        case DriveType.SSD:
          return 2;
        default:
          throw new ArgumentException("unexpected drive type", "driveType");
      }
    }

    public static RAIDBounds GetRAIDBounds(this DriveType driveType, RaidType raidType, OntapVersion ontapVersion)
    {
      return RAIDBounds.FromAggregateDetails(driveType, raidType, ontapVersion);
    }

    public static int GetMinimumDrivesRequiredForNewAggregate(this DriveType driveType)
    {
      return GetDefaultRaidType(driveType).GetParityCountPerGroup() + 1;
    }

    /// <summary>
    /// Order matters here: GetDefaultRaidType takes the first value yielded, so LUN defaults to
    /// RAID_0 and every other type to RAID_DP.
    /// </summary>
    public static IEnumerable<RaidType> GetSupportedRaidTypes(this DriveType driveType)
    {
      switch (driveType)
      {
        case DriveType.LUN:
          yield return RaidType.RAID_0;
          break;
        default:
          yield return RaidType.RAID_DP;
          yield return RaidType.RAID_4;
          break;
      }
    }

    public static RaidType GetDefaultRaidType(this DriveType driveType)
    {
      return (driveType.GetSupportedRaidTypes()).First();
    }
  }
}
