/*
 * Turns a required data capacity into drive, shelf, stack and port counts for one platform and
 * shelf model. Set all five properties, then call DetermineDriveShelfAndPortCounts. It first runs
 * DetermineInitialDriveCounts, which plans aggregates per controller, with either a dedicated root
 * aggregate or root volumes folded into capacity, and then adds policy spares per controller. It
 * then fills an embedded platform's internal slots, places the remaining drives in external
 * shelves and stacks, and counts ports. The result is null when local sync mirroring conflicts
 * with the platform, or when external drives are needed but no shelf model is set.
 */
using System;
using System.Linq;
using GaldaLor.Synergy.CommonMath.RAID;
using GaldaLor.Synergy.CommonMath.Spares;
using GaldaLor.Synergy.CommonMath.Units;
using GaldaLor.Synergy.Data;
using static GaldaLor.Synergy.Data.DM;

namespace GaldaLor.Synergy.CommonMath
{
  public class DeterminesDriveCountSummary
  {
    public DriveSummary DriveSummary { get; set; }
    public ShelfRow ShelfModel { get; set; }
    public GiB DataCapacityRequired { get; set; }
    public BoundPlatformOSRow BoundModel { get; set; }
    public SystemBuildOptions BuildOptions { get; set; }

    public DriveShelfAndPortCountSummary DetermineDriveShelfAndPortCounts()
    {
      if (LocalSyncMirrorConflictDetected) { return null; }
      StorageSystemAggregateCreationInformation creationInfo;
      var driveCountSummary = DetermineInitialDriveCounts(out creationInfo);

      // A 24-slot shelf counts as SAS with up to 10 shelves per stack; any other shelf, including
      // a missing one, counts as FC with up to 6 per loop.
      bool isShelf24 = ShelfModel != null && ShelfModel.DriveSlotCount==24;
      var shelfConnectionType = isShelf24 ? ShelfConnectionType.SAS : ShelfConnectionType.FC;
      int maxDiskShelf = isShelf24 ? 10 : 6;
      // With multipath, each stack takes two ports per controller instead of one.
      int stackSize = BuildOptions.MultiPathHighAvailability ? 2 : 1;
      int slots = Math.Min(InternalSlots, driveCountSummary.TotalCount);
      // Whole-shelf builds pad a partly filled internal shelf with spares; for example, 12
      // internal slots and 8 drives give 4 rounding spares, and all 12 slots count as used.
      if (slots > 0 && slots < InternalSlots && BuildOptions.WholeDiskShelf && DriveSummary.DriveType != DriveType.SSD)
      {
        driveCountSummary.ShelfRoundingSpareCount = InternalSlots - slots;
        slots = InternalSlots;
      }

      // SSD drives are never placed in internal slots, so every SSD goes to external shelves.
      if (DriveSummary.DriveType == DriveType.SSD) slots = 0;
      int externalDisks = Math.Max(0, driveCountSummary.TotalCount - slots);
      int externalShelves = 0, externalStacks = 0;
      if (externalDisks > 0)
      {
        if (ShelfModel==null) return null;
        externalShelves = (int)Math.Ceiling(externalDisks / (decimal) ShelfModel.DriveSlotCount);
        // Mirroring needs an even number of shelves and stacks. For example, 50 external drives on
        // 24-slot shelves need 3 shelves, raised to 4; that needs 1 stack of up to 10, raised to
        // 2.
        if (BuildOptions.LocalSyncMirror && externalShelves % 2 == 1) externalShelves++;
        externalStacks = (int)Math.Ceiling(externalShelves / (decimal)maxDiskShelf);
        if (BuildOptions.LocalSyncMirror && externalStacks % 2 == 1) externalStacks++;
        if (BuildOptions.WholeDiskShelf)
        {
          // This replaces any internal rounding count with the empty external slots; with the
          // numbers above, 4 × 24 − 50 gives 46.
          driveCountSummary.ShelfRoundingSpareCount = (externalShelves * ShelfModel.DriveSlotCount) - (driveCountSummary.TotalCount - slots);
        }
      }

      // Only data drives count toward the read estimate; parity, dedicated root and spare drives
      // add nothing.
      decimal roughlyEstimatedRandomReadsFromDisk = driveCountSummary.DataCount * DriveSummary.GetRoughlyEstimatedRandomReadsAt20ms();

      // Ports are stacks × paths per stack × controllers, all under one connection type; for
      // example, 2 stacks with multipath on 2 controllers consume 8 ports.
      return new DriveShelfAndPortCountSummary
      {
        DriveCountSummary = driveCountSummary,
        ShelfAndPortCountSummary = new ShelfAndPortCountSummary
        {
          ExternalDiskCount = externalDisks,
          ExternalShelfCount = externalShelves,
          InternalDiskCount = slots,
          InternalShelfCount = slots > 0 ? 1 : 0,
          ExternalStackCount = externalStacks,
          PortsConsumed = new System.Collections.Generic.Dictionary<ShelfConnectionType, int>
          {
            {shelfConnectionType, externalStacks*stackSize*ControllerCount}
          }
        },
        RoughlyEstimatedRandomReadsFromDisk_IOPS = roughlyEstimatedRandomReadsFromDisk,
        CreationInfo = creationInfo
      };
    }

    private DriveCountSummary DetermineInitialDriveCounts(out StorageSystemAggregateCreationInformation allAggrInfo)
    {
      GiB capacityRequired;
      int aggregateMultiplier;

      // The root volume is at least 5 GiB, even when the bound model's minimum is smaller.
      GiB rootVolumeRequired = (GiB)Math.Max(5, BoundModel.MinRootVolume_GiB);

      var allAggregateCreationInfoAtController = new System.Collections.Generic.Dictionary<int, System.Collections.Generic.List<SingleAggregateCreationInformation>>();
      for (int ctlrNdx = 0; ctlrNdx < ControllerCount; ctlrNdx++)
      {
        allAggregateCreationInfoAtController[ctlrNdx] = new System.Collections.Generic.List<SingleAggregateCreationInformation>();
      }

      // With a dedicated root, a single root-sized aggregate is planned (Single throws unless
      // exactly one comes back), and the same details are added to every controller. Only the data
      // capacity is then planned, and one aggregate is enough.
      if (BuildOptions.DedicatedRootAggregate)
      {
        var perAggrInformation = DriveSummary.GetDetailsOfAggregatesRequiredToSatisfyCapacityRequirement(
          rootVolumeRequired, BoundModel, RaidType.RAID_DP,
          BuildOptions.LocalSyncMirror).Single();

        for(int ctlrNdx = 0; ctlrNdx < ControllerCount; ctlrNdx++)
        {
          allAggregateCreationInfoAtController[ctlrNdx].Add(perAggrInformation.AsDedicatedRoot());
        }

        capacityRequired = DataCapacityRequired;
        aggregateMultiplier = 1;
      }
      else
      {
        // Without a dedicated root, each controller's root volume is added to the data capacity,
        // and at least one aggregate per controller is expected.
        capacityRequired = DataCapacityRequired + (rootVolumeRequired * ControllerCount);
        aggregateMultiplier = ControllerCount;
      }

      var result = DriveSummary.GetDetailsOfAggregatesRequiredToSatisfyCapacityRequirement(
        capacityRequired, BoundModel, RaidType.RAID_DP,
        BuildOptions.LocalSyncMirror).ToList();

      // Too few aggregates to share among controllers: half the capacity is planned again and the
      // list is doubled. For example, one aggregate for 10 TiB becomes [A, A], each sized for 5
      // TiB.
      if (result.Count < aggregateMultiplier)
      {
        result = DriveSummary.GetDetailsOfAggregatesRequiredToSatisfyCapacityRequirement(
          capacityRequired / 2, BoundModel, RaidType.RAID_DP,
          BuildOptions.LocalSyncMirror).ToList();
        result.AddRange(result);
      }

      // With more than one controller, controller 0 gets the first aggregate and controller 1 gets
      // all the rest; any further controllers get only their dedicated root, if there is one.
      if (ControllerCount == 1)
      {
        allAggregateCreationInfoAtController[0].AddRange(result);
      }
      else
      {
        allAggregateCreationInfoAtController[0].Add(result[0]);
        allAggregateCreationInfoAtController[1].AddRange(result.Skip(1));
      }

      DriveCountSummary allDriveCounts = new DriveCountSummary(0, 0);
      // Select is lazy: this lambda runs, and allDriveCounts grows, only when ToList runs below,
      // so the list must be built before allDriveCounts is returned.
      var returningAggregateCreationInfo = allAggregateCreationInfoAtController.Values.Select(aggrList =>
      {
        var driveCountSummary = new DriveCountSummary(0, 0);
        foreach (var aggr in aggrList)
        {
          // A dedicated root's drives count only as DedicatedCount, so they add nothing to the
          // data or parity counts.
          if (aggr.IsDedicatedRoot)
          {
            driveCountSummary += new DriveCountSummary(0, 0) { DedicatedCount = aggr.DriveCountSummary.TotalCount };
          }
          else
          {
            driveCountSummary += aggr.DriveCountSummary;
          }
        }

        // Spares are sized per controller from its live drive count and doubled when mirroring, so
        // both plexes get their own spares.
        var spareCountMultiplier = BuildOptions.LocalSyncMirror ? 2 : 1;
        driveCountSummary.PolicyBasedSpareCount = DetermineSparesCount(driveCountSummary.LiveCount) * spareCountMultiplier;
        allDriveCounts += driveCountSummary;
        return new ControllerAggregateCreationInformation(aggrList, driveCountSummary.PolicyBasedSpareCount);
      });


      allAggrInfo = new StorageSystemAggregateCreationInformation(returningAggregateCreationInfo.ToList());
      return allDriveCounts;
    }

    private int ControllerCount
    {
      get
      {
        return BoundModel.PlatformModelRow.GetControllerCount();
      }
    }

    private bool LocalSyncMirrorConflictDetected
    {
      get
      {
        if (BuildOptions.LocalSyncMirror == false) { return false; }
        return BoundModel.PlatformModelRow.IsEmbedded() || ControllerCount < 2;
      }
    }

    /// <summary>
    /// Adding spares can raise the spare requirement itself, so the count is repeated with the
    /// spares included until it stops changing, and the stable value is returned.
    /// </summary>
    public static int DetermineSparesCount(int totalDiskCount)
    {
      var spareCalculator = new TR3838SpareCountCalculator();
      spareCalculator.DriveCount = (totalDiskCount);
      int sparesCount;
      do
      {
        sparesCount = spareCalculator.QualifyingSparesRequired;
        spareCalculator.DriveCount = (totalDiskCount + sparesCount);
      } while (spareCalculator.QualifyingSparesRequired != sparesCount);
      return sparesCount;
    }

    /// <summary>
    /// The live drives shared out evenly among the controllers, each controller's spares counted
    /// as DetermineInitialDriveCounts counts them, and summed; 10 drives on 3 controllers count as
    /// 3, 3 and 4.
    /// </summary>
    public static int DeterminSparesCountGivenLiveDriveInformation(int liveDriveCount, int controllerCount)
    {
      return Enumerable.Range(0, controllerCount).Sum(i => DetermineSparesCount((liveDriveCount + i) / controllerCount));
    }

    /// <summary>
    /// Only an embedded platform has internal slots, taken from its own shelf's slot count; all
    /// other platforms report 0.
    /// </summary>
    private int InternalSlots
    {
      get
      {
        if (BoundModel.PlatformModelRow.IsEmbedded())
        {
          var embeddedShelf = BoundModel.PlatformModelRow.ShelfRow;
          return embeddedShelf.DriveSlotCount;
        }
        else
        {
          return 0;
        }
      }
    }
  }

	/// <summary>
	/// Build choices read when planning aggregates, spares, shelves and ports.
	/// </summary>
	[Serializable]
	public class SystemBuildOptions
	{
		public bool WholeDiskShelf { get; set; }
    public bool LocalSyncMirror { get; set; }
    public bool MultiPathHighAvailability { get; set; }

    public bool DedicatedRootAggregate { get; set; }
    public bool StartAggregatesAtRaidGroupBoundaries { get; set; }
	}

	/// <summary>
	/// The combined result: drive counts, shelf and port counts, a rough random-read estimate, and
	/// the per-controller aggregate plan.
	/// </summary>
	public class DriveShelfAndPortCountSummary
  {
    public DriveCountSummary DriveCountSummary { get; set; }
    public ShelfAndPortCountSummary ShelfAndPortCountSummary { get; set; }

    public decimal RoughlyEstimatedRandomReadsFromDisk_IOPS { get; set; }

    public StorageSystemAggregateCreationInformation CreationInfo { get; set; }
  }
}
