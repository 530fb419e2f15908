/*
 * Works out how many data disks a storage pool of a given size needs. The usable capacity per disk
 * is the right-sized capacity minus the per-disk reservation, scaled by one minus the WAFL
 * overhead (0.90 with the current constant).
 */
using System;
using GaldaLor.Synergy.CommonMath.Units;
using static GaldaLor.Synergy.Data.DM;

namespace GaldaLor.Synergy.CommonMath
{
  public static class DeterminesDataDiskCountForStoragePool
  {
    public static int DataDisksRequired(TiB storagePoolSize, DriveSummary driveCapacitySummary)
    {
      Proportion waflOverhead = (Proportion)((decimal)1.0 - ImportantConstants.WaflOverhead);
      GiB rightSizedDataCapacity = (driveCapacitySummary.RightSizedCapacity - (GiB)ImportantConstants.PerDiskOperatingSystemReservation) * waflOverhead;
      // The quotient is rounded up, so 11.4 disks becomes 12, and Max ensures at least one disk
      // even for a zero-sized pool.
      int computedRequiredDisks = (int)(Math.Ceiling((decimal)(GiB)storagePoolSize / (decimal)rightSizedDataCapacity));
      return Math.Max(1, computedRequiredDisks);
    }
  }
}
