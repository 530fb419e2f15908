/*
 * Extension methods that let the building code clear, start and inspect aggregates on storage
 * systems and controllers, and look up a system's platform row. Deleting works controller by
 * controller, and each controller deletes its own aggregates. Filling is handed to
 * AggregateBuilder. The older start methods name a new aggregate, create it on the controller and
 * add one data disk to it. Platform lookup goes either through the bound platform or by matching
 * the imported model name against the data manager's platform table.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.CommonMath.RAID;
using GaldaLor.Synergy.Data;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.Core.ModelSupport;

namespace GaldaLor.Synergy.Model.Building
{
    public static class ExtendsModelObjectsToProvideBuildingBehavior
    {
        public static void DeleteAggregates(this StorageSystem system)
        {
            system.Controllers.ToList().ForEach(c => c.DeleteAggregates());
        }

        public static void DeleteAggregates(this Controller controller)
        {
            // Takes a ToList snapshot of the aggregates first, so the loop does not walk the live
            // collection while each Delete runs.
            controller.Aggregates.ToList().ForEach(a => a.Delete());
        }


        public static void FillWithAggregates(this StorageSystem system)
        {
            new AggregateBuilder(system).FillWithAggregates(true);
        }

        [Obsolete("Soon to be made obsolete by AggregateBuilder.")]
        public static void StartRootAggregates(this StorageSystem system, bool areDedicated)
        {
            // Each controller's root aggregate is named aggr0 and gets a "root" key in its
            // Options; only the key's presence matters, since the stored value is null.
            system.Controllers.ToList().ForEach(c => c.StartRootAggregate(areDedicated).Options["root"] = null);
        }

        [Obsolete("Soon to be made obsolete by AggregateBuilder.")]
        public static Aggregate StartRootAggregate(this Controller controller, bool isDedicated)
        {
            return controller.StartNewAggregate("aggr0", isDedicated);
        }

        public static bool ContainsRootVolume(this Aggregate a)
        {
            // SingleOrDefault throws if more than one volume carries a "root" option, so an
            // aggregate is expected to hold at most one root volume.
            return a.Volumes.SingleOrDefault(v => v.Options.ContainsKey("root")) != null;
        }

        [Obsolete("Soon to be made obsolete by AggregateBuilder.")]
        public static Aggregate StartNewAggregate(this Controller controller, string name, bool isDedicatedRoot)
        {
            return controller.StartNewAggregate(name, isDedicatedRoot, d => true);
        }

        public static DM.PlatformModelRow FindPlatformFromBoundPlatform(this StorageSystem system)
        {
            // Returns null when the system has no bound platform, instead of throwing.
            if (system.BoundPlatformIfKnown == null) { return null; }
            return system.BoundPlatformIfKnown.PlatformModelRow;
        }

        public static DM.PlatformModelRow FindPlatformFromImportedModelIdentifier(this StorageSystem system)
        {
            // Uses an exact, case-sensitive match on the platform name; the first matching row
            // wins, and null comes back when no row matches.
            return LazyDataManagerLoader.DataManager.PlatformModel.FirstOrDefault(r => r.Name.Equals(system.ImportedModel));
        }

        [Obsolete("Soon to be made obsolete by AggregateBuilder.")]
        public static Aggregate StartNewAggregate(this Controller controller, string name, bool isDedicatedRoot, Func<Drive, bool> extraCriterion)
        {
            //If the aggregate name is null, assign a name
            name = name ?? string.Format("aggr{0}", controller.Aggregates.Count);

            IEnumerable<Drive> smallerEffectiveCandidates =
                controller.StorageSystem.UnassignedDrives.Concat(controller.OwnedDrives.Where(d => d.Role.Equals("spare")))
                .Where(extraCriterion ?? (d => true));

            smallerEffectiveCandidates.GroupBy(drive => drive.CapacitySummary.RawMarketingCapacity)
                .OrderByDescending(group => group.Count()).Select(group => group.First()).FirstOrDefault();

            // A null name was defaulted above from the aggregate count, so a controller already
            // holding two aggregates gets "aggr2"; the aggregate is tied to the controller here
            // and then given one data disk.
            var createdAggregate = new Aggregate { Controller = controller, Name = name, IsDedicatedRoot = isDedicatedRoot };
            createdAggregate.ExpandByOneDataDisk();
            return createdAggregate;
        }
        
        public static Boolean IsMirrored(this StorageSystem system)
        {
            // True as soon as any controller holds a "local_syncmirror" license key.
            return system.Controllers.Where(c => c.Licenses.ContainsKey("local_syncmirror")).FirstOrDefault() != null;
        }
    }
}
