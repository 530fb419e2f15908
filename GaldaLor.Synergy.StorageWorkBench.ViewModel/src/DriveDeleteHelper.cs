/*
 * Guards and carries out shelf removal for a storage system whose drives may belong to hand-built
 * aggregates. A check compares how many drives would go against how many spare drives of the same
 * capacity exist, and it shows a message and refuses when they fall short. The deletion path first
 * drops auto-built aggregates and records every aggregate with drives on the shelves. It then
 * deletes the shelves and rebuilds each recorded aggregate from matching drive groups, and finally
 * refills auto aggregates when spares remain. All steps share the system and build-setting fields
 * given at construction.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows;
using _Building = GaldaLor.Synergy.Model.Building;
using _Things =   GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.CommonMath;
using _Math = GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.StorageWorkBench.Model;
using _CommonMath = GaldaLor.Synergy.CommonMath;
using _Model = GaldaLor.Synergy.StorageWorkBench.Model;

namespace GaldaLor.Synergy.StorageWorkBench.ViewModel
{
    public class DriveDeleteHelper
    {
        private _Things.StorageSystem system;
        /// <summary>
        /// Its AutoAggregateBuild flag switches which drives count as manual or available, and its
        /// RootAggregate seeds the refill.
        /// </summary>
        private _Model.AutoAggregateBuildSetting aggrAutoSetting;

        public DriveDeleteHelper(_Things.StorageSystem system, _Model.AutoAggregateBuildSetting isAggrAutoBuild)
        {
            this.system = system;
            this.aggrAutoSetting = isAggrAutoBuild;
        }

        /// <summary>
        /// The capacity check runs only when the system holds a manually created aggregate;
        /// otherwise deletion is always allowed.
        /// </summary>
        public bool CanDriveDeleted(List<_Things.Shelf> shelves, int numberOfDrivesToBeDeleted)
        {
            if (ExtendsModelObjectsToSupportAggregateBuild.HasManualCreatedAggregate(this.system, aggrAutoSetting.AutoAggregateBuild))
            {
                if (IsAggregateAffectedIfDriveDeleted(this.system, shelves, numberOfDrivesToBeDeleted))
                {
                    MessageBox.Show("Drives are assigned to Aggregate. You need to remove aggregate first!");
                    return false;
                }
            }

            return true;
        }
        public bool CanDriveDeleted(GaldaLor.Synergy.StorageWorkBench.Model.ShelfGroup shelfgroup, int numberOfShelfDeleted)
        {
            // The drive count is the first shelf's slot count times the shelves being removed,
            // e.g. 24 slots × 2 = 48; an empty shelf list makes First throw.
            return CanDriveDeleted(shelfgroup.Shelves.ToList(), shelfgroup.Shelves.ToList().First().DriveSlotCount * numberOfShelfDeleted);
        }

        public void DeleteDrivesAndReAllocateAggregateIfNeeded(GaldaLor.Synergy.StorageWorkBench.Model.ShelfGroup shelfGroup, int numberOfDeletedShelves)
        {
            if (aggrAutoSetting.AutoAggregateBuild)
            {
                ExtendsModelObjectsToSupportAggregateBuild.RemoveAutoBuildAggrOnly(this.system);
            }

            // Aggregates are recorded while the shelves still hold their drives, so the rebuild
            // below knows what to recreate.
            var aggrRecords = GetAggregatesAffectedByDriveDeleting(numberOfDeletedShelves > 0 ? shelfGroup.Shelves.Take(numberOfDeletedShelves).ToList() : shelfGroup.Shelves.ToList());


            RemoveShelfAndDrives(shelfGroup.Shelves.ToList(), numberOfDeletedShelves);

            // Enumerating a copy lets shelves whose Model is now null be removed from the group's
            // collection without altering the sequence being walked.
            shelfGroup.Shelves.ToList().ForEach(s =>
            {
                if (s.Model == null)
                    shelfGroup.Shelves.Remove(s);
            });

            foreach (var record in aggrRecords)
            {
                ReAssignDriveToAggregates(record);
            }

            if (aggrAutoSetting.AutoAggregateBuild)
            {
                // The refill runs only when at least one drive still has role "spare".
                if (system.AllDrives.Where(d => d.Role.Equals("spare")).Count() > 0)
                {
                    _Building.AggregateBuilder aggregateBuilder = new _Building.AggregateBuilder(this.system);
                    aggregateBuilder.FillWithAggregates(aggrAutoSetting.RootAggregate);
                }
            }
        }
        /// <summary>
        /// Shelves are deleted in list order until the count is reached: 4 shelves with 2 deletes
        /// the first two. With 0, or a count above the list size, the counter never matches and
        /// every shelf is deleted.
        /// </summary>
        public static void RemoveShelfAndDrives(List<_Things.Shelf> shelves, int numberOfDeletedShelves)
        {
            int i = 0;
            foreach (var shelf in shelves)
            {
                shelf.Delete();
                i++;

                if (i == numberOfDeletedShelves)
                {
                    break;
                }
            }
        }

        public static void RemoveShelfAndDrives(GaldaLor.Synergy.StorageWorkBench.Model.ShelfGroup shelfgroup)
        {
            RemoveShelfAndDrives(shelfgroup.Shelves.ToList(), shelfgroup.NumberOfShelves);
        }

        public List<RecordedAggrDriveInfo> GetAggregatesAffectedByDriveDeleting(List<_Things.Shelf> shelves)
        {
            List<RecordedAggrDriveInfo> aggregates = new List<RecordedAggrDriveInfo>();
            shelves.ForEach(s =>
            {
                s.Drives.ToList().ForEach(d =>
                {
                    // An aggregate spanning several drives or shelves is recorded once, matched by
                    // Equals.
                    if (d.Aggregate != null && aggregates.Where(a => a.Aggregate.Equals(d.Aggregate)).Count() == 0)
                        aggregates.Add(new RecordedAggrDriveInfo(d.Aggregate));
                });
            });

            return aggregates;
        }

   
        private bool CanShelfBeDeleted(List<_Things.Shelf> shelves)
        {
            // A shelf blocks deletion when any of its drives belongs to an imported aggregate.
            var manualCreatedAggrShelves = shelves.Where(s => s.Drives.ToList().Where(d => d.Aggregate != null && d.Aggregate.IsImported).Count() > 0);
            if (manualCreatedAggrShelves.Count() > 0)
            {
                return false;
            }

            return true;
        }

        public bool IsAggregateAffectedIfDriveDeleted(_Things.StorageSystem system, List<_Things.Shelf> shelves, int numberOfDrivesToBeDeleted)
        {
            var adevalableDrivesCount = shelves.Select(s => s.Drives.Count).Sum();

            var manualCreatedAggrDriveCnt = GetNumberOfDrivesOwnedByManualAggregate(shelves);
            // Shelves with no drive in a manual aggregate can never affect one.
            if (manualCreatedAggrDriveCnt == 0)
            {
                return false;
            }

            // Availability is measured only for drives with the same capacity summary as the first
            // drive of the first shelf.
            var driveCapacity = shelves.FirstOrDefault().Drives.FirstOrDefault().PhysicalModelIfKnown.GetCapacitySummary();
            var spareDriveCount = GetNumberOfAvailableDrives(system, driveCapacity);

            // Affected only when available drives fall short: 10 available and 12 to delete gives
            // −2, so true.
            if ((spareDriveCount - numberOfDrivesToBeDeleted) >= 0)
            {
                return false;
            }

            return true;
        }
        
        private int GetNumberOfDrivesOwnedByManualAggregate(IEnumerable<Shelf> shelves)
        {
            int sum = 0;
            // In auto mode, drives in auto-created aggregates are left out because the deletion
            // path removes and rebuilds those anyway.
            if (aggrAutoSetting.AutoAggregateBuild)
            {
                shelves.ToList().ForEach(s =>
                {
                    sum += s.Drives.Where(d => d.Aggregate != null && !IsAggrAutoCreated(d.Aggregate)).Count();
                });
            }
            else
            {
                shelves.ToList().ForEach(s =>
                { sum += s.Drives.Where(d => d.Aggregate != null).Count(); });
            }

            return sum;
        }

        private void ReAssignDriveToAggregates(RecordedAggrDriveInfo record)
        {
            // Settings are copied before Delete so the rebuilt aggregate can take the same name,
            // type and snap reserve.
            var controller = record.Aggregate.Controller;
            var raidType = record.Aggregate.RAIDType;
            var raidsize = record.Aggregate.RaidSize;
            var aggrName = record.Aggregate.Name;
            var aggrType = record.Aggregate.AggrType;
            var snapRerevse = record.Aggregate.SnapReserve;

            _Building.AggregateBuilder aggregateBuilder = new _Building.AggregateBuilder(controller.StorageSystem);

            //Delete old aggregate and let the system allocate those drives again
            record.Aggregate.Delete();


            var matchedDriveGroup = aggregateBuilder.GetDriveGroupsForController(controller).ToList().Where(mp => mp.GetOverallDriveSummary().Equals(record.DriveSummary)).FirstOrDefault();

            if (matchedDriveGroup != null)
            {
                // The rebuild uses at most the recorded drive count. A matching group of 20 with
                // 14 recorded gives 14, and if the RAID size is 16 nothing is rebuilt, so the
                // deleted aggregate stays gone.
                int availDriveCount = matchedDriveGroup.Count > record.NumberOfDrives ? record.NumberOfDrives : matchedDriveGroup.Count;
                if (availDriveCount >= raidsize)
                {
                    var assignmentPlan = aggregateBuilder.BuildNewAggregatePlan(matchedDriveGroup, raidType, raidsize, availDriveCount, record.Aggregate.AggrType, 0, 1);
                    var newAggregate = assignmentPlan.CreatePlannedAggregateAndPolicySpares(aggrName);
                    newAggregate.AggrType = aggrType;
                    newAggregate.SnapReserve = snapRerevse;
                }
            }
        }

        private int GetNumberOfAvailableDrives(_Things.StorageSystem system, _Math.DriveSummary driveSummary)
        {
            if (aggrAutoSetting.AutoAggregateBuild)
            {
                // In auto mode, spare drives and drives held by auto-created aggregates count as
                // available, since those aggregates are removed before reallocation.
                return system.AllDrives.Where(d => d.PhysicalModelIfKnown.GetCapacitySummary().Equals(driveSummary)).Where(d => IsAggrAutoCreated(d.Aggregate) || d.Role.Equals("spare")).Count();
            }

            return system.AllDrives.Where(d => d.PhysicalModelIfKnown.GetCapacitySummary().Equals(driveSummary)).Where(d => d.Role.Equals("spare")).Count();
        }

        private bool IsAggrAutoCreated(_Things.Aggregate aggr)
        {
            // Auto-created means auto mode is on and the aggregate is non-null. Its name must also
            // start with "auto_aggr", or it must be a dedicated root.
            return aggrAutoSetting.AutoAggregateBuild && aggr != null && (aggr.Name.StartsWith("auto_aggr") || aggr.IsDedicatedRoot);
        }
    }

}
