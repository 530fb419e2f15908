/*
 * Produces a sequence of ever larger storage systems for one scenario and bound platform. It
 * resolves the shelf and drive models and works out how many stacks the platform allows. It then
 * builds controllers, a first shelf and root aggregates, and loops: it grows an existing aggregate
 * by one drive if any may grow, otherwise starts a new aggregate, otherwise adds a shelf, and
 * stops once no shelf fits. Each step yields the same StorageSystem object after changing it, so a
 * consumer must read or copy it before asking for the next one. The four input properties must be
 * set before enumeration starts.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.CommonMath.RAID;
using GaldaLor.Synergy.Data;
using GaldaLor.Synergy.Model.Things;

namespace GaldaLor.Synergy.Model.Building
{
    public class GraduallyBuildsStorageSystem
    {
        // Inputs
        private ScenarioModel scenario;
        public GraduallyBuildsStorageSystem(ScenarioModel model)
        {
            scenario = model;
        }
        public DM.BoundPlatformOSRow BoundPlatform { get; set; }
        public FuzzyDrive FuzzyDrive { get; set; }
        public FuzzyShelf FuzzyShelf { get; set; }
        public SystemBuildOptions BuildOptions { get; set; }

        private StorageSystem system; // Output
        private FuzzyDriveShelfAndSystemSelectionForNewSystems.ResolvedModelInformation modelInfo;
        private FuzzyDriveSizingDetails driveSizingDetails;
        /// <summary>
        /// Identifiers of aggregates that have reached a limit; only the key matters, since every
        /// stored value is true.
        /// </summary>
        private Dictionary<Guid, Boolean> stopTryingToExpandAggregatesWithTheseGuids;
        /// <summary>
        /// Number of stacks the platform allows for the external shelf's connection type; zero when
        /// there is no external shelf.
        /// </summary>
        private int stackLimit;

        private static int DeriveStackLimit(DM.BoundPlatformOSRow boundPlatform, DM.ShelfRow shelf, bool isMultiPath)
        {
            if (shelf == null) { return 0; }
            StorageSystemShelfPortCounter counter = new StorageSystemShelfPortCounter(boundPlatform);
            // Example: a MaxPortsTotal of 8 gives a limit of 8 on single path and 4 with
            // multipath, where each unit takes two ports; Floor drops an odd leftover port.
            int maxPortsPerStack = counter.PortCountsByType[shelf.GetConnectionType()].MaxPortsTotal;
            int portsPerContribution = isMultiPath ? 2 : 1;
            return (int)Math.Floor(maxPortsPerStack / (decimal)portsPerContribution);
        }

        /// <summary>
        /// Runs lazily: none of the setup happens until the first MoveNext.
        /// </summary>
        public IEnumerable<StorageSystem> YieldBiggerAndBiggerSystems()
        {
            // Order matters here: the stack limit and the first shelf both read modelInfo, and
            // shelves and aggregates need the system created by the controller step.
            ResolveModelInformation();
            InitializeStackLimit();
            CreateInitialSystemWithControllersOnly();
            AddFirstShelfToSystem();
            StartRootAggregatesForAllControllers();

            // The starting system is yielded only when root aggregates are not dedicated; with
            // dedicated roots, the first result comes from the loop.
            if (!BuildOptions.DedicatedRootAggregate)
            {
                yield return system;
            }
            stopTryingToExpandAggregatesWithTheseGuids = new Dictionary<Guid, bool>();

            // Growing comes first, then starting a new aggregate, then adding a shelf; adding a
            // shelf yields nothing itself but makes room for the next pass, and the sequence ends
            // when a shelf cannot be added.
            while (true)
            {
                if (TryToExpandAnAggregateAndReturnTrue()) { yield return system; continue; }
                if (TryToStartANewAggregateAndReturnTrue()) { yield return system; continue; }
                if (!TryToAddAShelfAndReturnTrue()) { break; }
            }
        }

        private void InitializeStackLimit()
        {
            stackLimit = DeriveStackLimit(BoundPlatform, modelInfo.ExternalShelf, BuildOptions.MultiPathHighAvailability);
        }

        private bool TryToAddAShelfAndReturnTrue()
        {
            if (modelInfo.ExternalShelf == null) { return false; }

            int boundPlatformLimitInThisShelf = DetermineBoundPlatformLimitOnAdditionalDrives();
            // Example: a 24-slot shelf with platform headroom of 10 drives gets a 10-drive shelf;
            // headroom of 0, or headroom below the shelf's minimum drive count, ends growth.
            int driveCount = Math.Min(modelInfo.ExternalShelf.DriveSlotCount, boundPlatformLimitInThisShelf);
            if (driveCount == 0 || driveCount < modelInfo.ExternalShelf.GetMinDriveCount()) { return false; }

            try
            {
                AddExternalShelfToSystem(modelInfo.ExternalShelf, modelInfo.ExternalDrive, driveCount);
                return true;
            }
            catch (CannotExpandException)
            {
                return false;
            }
        }

        private int DetermineBoundPlatformLimitOnAdditionalDrives()
        {
            DriveCountSummary driveCounts = system.AllDrives.SummarizeDriveCounts();
            // Headroom under the platform's drive-count limit.
            int driveCountLimit = BoundPlatform.MaxDriveCount - driveCounts.TotalCount;

            // maxCapacityInGB holds a drive count: the raw capacity limit divided by one drive's
            // marketing capacity, rounded down, so 1000 GB over 300 GB drives gives 3.
            int maxCapacityInGB = (int)Math.Floor(BoundPlatform.MaxRawCapacity_GB / (decimal)driveSizingDetails.MarketingCapacity);
            int capacityLimit = maxCapacityInGB - driveCounts.TotalCount;

            // The tighter of the two limits wins; both subtract the drives already present, so the
            // result can be zero or negative.
            return Math.Min(driveCountLimit, capacityLimit);
        }

        private bool TryToStartANewAggregateAndReturnTrue()
        {
            try
            {
                // New aggregates always go on the first controller and are named from its current
                // aggregate count.
                StartNewAggregate(system.Controllers.First(), null, false);
                return true;
            }
            catch (CannotExpandException)
            {
                return false;
            }
        }

        private bool TryToExpandAnAggregateAndReturnTrue()
        {
            // Controllers and their aggregates are checked in order, and the first one allowed to
            // grow is picked; the check may also mark aggregates as finished along the way.
            Aggregate aggregate = system.Controllers.SelectMany(c => c.Aggregates)
                .Where(a => CanExpandAggregateByOneDrive(a)).FirstOrDefault();
            if (aggregate == null) { return false; }

            try
            {
                aggregate.ExpandByOneDataDisk();
                return true;
            }
            catch (CannotExpandException)
            {
                // A failed expansion returns false without marking the aggregate, so the loop
                // moves on to starting a new aggregate.
                return false;
            }
        }

        private void ResolveModelInformation()
        {
            // Single throws unless exactly one resolved entry has this bound platform's id.
            modelInfo = FuzzyDriveShelfAndSystemSelectionForNewSystems.ResolveModelInformation(FuzzyDrive, FuzzyShelf, BoundPlatform.OperatingSystemReleaseRow.Version)
                .Single(info => info.BoundPlatform.BoundPlatformOSId == BoundPlatform.BoundPlatformOSId);
            driveSizingDetails = FuzzyDriveShelfAndSystemSelectionForNewSystems.GetFuzzyDriveSizingDetails(FuzzyDrive);
        }

        private void CreateInitialSystemWithControllersOnly()
        {
            system = new StorageSystem { Model = scenario, BoundPlatformIfKnown = BoundPlatform };
            system.WithControllers();
        }

        private void AddFirstShelfToSystem()
        {
            // An embedded platform gets its internal shelf only when both the internal shelf and
            // drive models are known; otherwise the first shelf is external.
            if (BoundPlatform.PlatformModelRow.IsEmbedded() && modelInfo.InternalShelf != null && modelInfo.InternalDrive != null)
            {
                AddEmbeddedShelfToSystem();
            }
            else
            {
                AddFirstExternalShelvesToSystem();
            }
        }

        private void AddEmbeddedShelfToSystem()
        {
            // The embedded shelf is given no stack, so no Stack is created for it.
            Shelf newShelf = new Shelf { 
                StorageSystem = system, 
                ShelfModelIfKnown = modelInfo.InternalShelf, 
                Stack = null 
            };
            FillShelfWithDrives(newShelf, modelInfo.InternalDrive, modelInfo.InternalShelf.DriveSlotCount);
        }

        private void AddFirstExternalShelvesToSystem()
        {
            // The first external shelf is filled in all of its slots and must still fit under the
            // stack limit.
            AddExternalShelfToSystem(modelInfo.ExternalShelf, modelInfo.ExternalDrive, modelInfo.ExternalShelf.DriveSlotCount);
        }

        private void AddExternalShelfToSystem(DM.ShelfRow shelfModel, DM.DriveRow driveModel, int driveCount)
        {
            if (shelfModel == null) { throw new ArgumentNullException("shelfModel"); }
            if (driveModel == null) { throw new ArgumentNullException("driveModel"); }
            // driveCount must lie between the shelf's minimum drive count and its slot count.
            if (driveCount > shelfModel.DriveSlotCount || driveCount < shelfModel.GetMinDriveCount())
            {
                throw new ArgumentOutOfRangeException("driveCount");
            }

            DriveType driveClass = driveModel.GetDriveClass();
            // A new shelf joins the first existing stack that accepts its drive class; a new stack
            // is created only when none does, and only while the stack count is below stackLimit.
            Stack newOrExistingStack = system.Stacks.FirstOrDefault(s => s.CanTakeNewShelfWithDrivesOfClass(driveClass));
            if (newOrExistingStack == null)
            {
                if (system.Stacks.Count() >= stackLimit) 
                {
                    string message = string.Format("already at stack count limit: limit {0}, drive count {1}, max drive count {2}", 
                        stackLimit, 
                        system.AllDrives.SummarizeDriveCounts().TotalCount, 
                        BoundPlatform.MaxDriveCount);
                    // TryToAddAShelfAndReturnTrue catches this exception, which ends the build.
                    throw new CannotExpandException(message);
                }
                newOrExistingStack = new Stack { StorageSystem = system, Type = shelfModel.GetConnectionType() };
            }
            Shelf newShelf = new Shelf { StorageSystem = system, ShelfModelIfKnown = shelfModel, Stack = newOrExistingStack };
            FillShelfWithDrives(newShelf, driveModel, driveCount);
        }

        private void FillShelfWithDrives(Shelf shelf, DM.DriveRow driveModel, int driveSlotCount)
        {
            DriveSummary driveCapacitySummary = driveModel.GetCapacitySummary();
            // Slots are numbered from 0, so a 12-slot fill creates drives in slots 0 to 11, all of
            // the same drive model.
            foreach (int shelfSlot in Enumerable.Range(0, driveSlotCount))
            {
                // The drive is not kept in a local; it is linked through its Shelf and
                // StorageSystem properties.
                new Drive(driveCapacitySummary)
                {
                    PhysicalModelIfKnown = driveModel, 
                    DriveClass = driveModel.GetDriveClass(), 
                    Shelf = shelf, 
                    ShelfSlot = shelfSlot,
                    StorageSystem = system
                };
            }
        }

        [Obsolete]
        private void StartRootAggregatesForAllControllers()
        {
            // Delegates to the extension method, which names each root aggregate aggr0 and gives
            // it one data disk.
            system.StartRootAggregates(BuildOptions.DedicatedRootAggregate);
        }

        [Obsolete]
        private void StartRootAggregateForController(Controller controller)
        {
            StartNewAggregate(controller, "aggr0", BuildOptions.DedicatedRootAggregate);
        }

        private void StartNewAggregate(Controller controller, string name, bool isDedicatedRoot)
        {
            //If the aggregate name is null, assign a name
            name = name ?? string.Format("aggr{0}", controller.Aggregates.Count);

            // RaidSize is the default double-parity group size for the sized drive and the
            // platform's OS version.
            var createdAggregate = new Aggregate { 
                Controller = controller, 
                Name = name, 
                IsDedicatedRoot = isDedicatedRoot,
                RaidSize = PerformsRAIDCalculations.DefaultDoubleParityRaidGroupSizePerExpectedDisk(driveSizingDetails.DriveCapacitySummary, (OntapVersion)BoundPlatform.OperatingSystemReleaseRow)
            };
            // The first data disk is added here; when that throws CannotExpandException, the
            // caller treats the start as failed.
            createdAggregate.ExpandByOneDataDisk();
        }

        private Boolean CanExpandAggregateByOneDrive(Aggregate aggregate)
        {
            // Marked aggregates are skipped for the rest of the enumeration.
            if (AggregateIsMarkedForNonExpansion(aggregate)) { return false; }
            // An aggregate with no drives may always take its first drive, before any limit is
            // checked.
            if (aggregate.Drives.Count < 1) { return true; }
            // Dedicated root aggregates stop at the drives they already have and are marked.
            if (aggregate.IsDedicatedRoot) { MarkAggregateForNonExpansion(aggregate); return false; }

            // With StartAggregatesAtRaidGroupBoundaries, a full RAID group ends the aggregate, so
            // later drives go to a new one.
            if (aggregate.IsAtRaidGroupBoundary && BuildOptions.StartAggregatesAtRaidGroupBoundaries)
            {
                MarkAggregateForNonExpansion(aggregate);
                return false;
            }

            // The OS version decides which limit applies: either a cap on data drives per
            // aggregate or a cap on all drives.
            if (BoundPlatform.OperatingSystemReleaseRow.GetParsedOntapVersion().GetAggregateLimitType() == AggregateLimitType.PerAggregate)
            {
                var allDataDrives = aggregate.Drives.Where(d => d.Role.Equals("data"));
                // Counts data-role drives plus the one being added; for example, 15 data drives
                // against a cap of 16 still passes.
                int dataDrives = allDataDrives.Count() + 1;
                if (dataDrives > PerformsRAIDCalculations.GetMaxDataDrivesInAggregate(BoundPlatform, driveSizingDetails.DriveCapacitySummary))
                {
                    MarkAggregateForNonExpansion(aggregate);
                    return false;
                }
            }
            else
            {
                // At a RAID group boundary, three drives are counted instead of one; for example,
                // 26 drives at a boundary count as 29 against the cap.
                int driveCount = aggregate.Drives.Count() + (aggregate.IsAtRaidGroupBoundary ? 3 : 1);
                if (driveCount > PerformsRAIDCalculations.GetMaxDrivesInAggregate(BoundPlatform, driveSizingDetails.DriveCapacitySummary))
                {
                    MarkAggregateForNonExpansion(aggregate);
                    return false;
                }
            }

            return true;
        }

        private void MarkAggregateForNonExpansion(Aggregate aggregate)
        {
            // Uses indexer assignment, so marking an aggregate twice is harmless.
            stopTryingToExpandAggregatesWithTheseGuids[aggregate.Identifier] = true;
        }

        private Boolean AggregateIsMarkedForNonExpansion(Aggregate aggregate)
        {
            return stopTryingToExpandAggregatesWithTheseGuids.ContainsKey(aggregate.Identifier);
        }
    }
}
