/*
 * Turns the gathered sizing results into a storage system and adds it to the plugin's scenario.
 * SaveResults runs a fixed sequence: build a system for the chosen platform and version with
 * embedded and external shelves full of drives, then trim the surplus drives. It then builds
 * stacks and cards, creates aggregates and policy spares for each controller, applies licenses,
 * names the system and adds it. The resolved model information and the aggregate builder are kept
 * in fields because later steps reuse them, so the private methods rely on SaveResults' call
 * order.
 */
using System.Linq;
using GaldaLor.Synergy.Core.ModelSupport;
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.CommonMath.RAID;
using GaldaLor.Synergy.CommonMath.Units;
using GaldaLor.Synergy.Model.Building;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.QuickPlatformSelector.Model;
using GaldaLor.Synergy.QuickPlatformSelector.ViewModel;
using Shelf = GaldaLor.Synergy.Model.Things.Shelf;

namespace GaldaLor.Synergy.QuickPlatformSelector
{
    public class SaveQpsToStorageSystem
    {

        /// <summary>
        /// Source of the user's inputs and of the computed consumption and aggregate-creation
        /// results.
        /// </summary>
        private readonly IGatheredEverything gatherer;
        private readonly QuickPlatformSelectorPlugin plugin;
        
        private readonly ScenarioModel scenario;
        /// <summary>
        /// Set by CreateStorageSystemWithShelvesAndDrives and read by RemoveDrivesForThisPool,
        /// which therefore works only after that call.
        /// </summary>
        private FuzzyDriveShelfAndSystemSelectionForNewSystems.ResolvedModelInformation resolvedModelInformation;
        /// <summary>
        /// Created fresh in AddAggregates for each saved system, and shared by the aggregate and
        /// spare steps.
        /// </summary>
        private AggregateBuilder aggrBuilder;
        private StorageSystem storageSystem;

        public SaveQpsToStorageSystem(QuickPlatformSelectorPlugin plugin, IGatheredEverything gatherer)
        {
            this.plugin = plugin;
            this.gatherer = gatherer;
            this.scenario = plugin.ScenarioModel;
        }

        /// <summary>
        /// Saving needs a chosen platform model, because the model number and version used to build
        /// the system come from it.
        /// </summary>
        public bool CanSaveResults
        {
            get
            {
                return gatherer.Inputs.SelectedModel != null;
            }
        }

        /// <summary>
        /// Does nothing when no model is selected. Each call builds and adds a new system, so
        /// calling it twice adds two systems to the scenario. Stacks, cards and aggregates are
        /// built only after the shelves and drives are in place and trimmed.
        /// </summary>
        public void SaveResults()
        {
            if (!CanSaveResults) return;

            StorageSystem s = CreateStorageSystemWithShelvesAndDrives();
            var sb = new StackBuilder(s);
            sb.BuildStacks();
            var cb = new CardBuilder(s, gatherer.Inputs.SystemBuildOptionSelections.MultiPathHighAvailability);
            cb.BuildCards();

            AddAggregates(s);

            AddLicenses(s);

            s.Name = plugin.Name;
            this.storageSystem = s;

            scenario.Add(storageSystem);

        }

        private StorageSystem CreateStorageSystemWithShelvesAndDrives()
        {
            var inputs = gatherer.Inputs;
            var results = gatherer.Results;

            this.resolvedModelInformation = DetermineResolvedModelInformationFromInputs(inputs);
            string modelType = inputs.SelectedModel.ModelNumber;
            string ontapVersion = inputs.SelectedModel.OntapVersion;

            // Looks up the platform's data row for the selected model number and version, and the
            // system is created from that row inside the scenario.
            var platformOsRow = Data.LazyDataManagerLoader.DataManager.PlatformModel[modelType].VersionedSelves[ontapVersion];
            var systemBuilder = new StorageSystemBuilder().CreateSystem(scenario, platformOsRow);

            if (inputs.SystemBuildOptionSelections.LocalSyncMirror)
            {
                systemBuilder.WithLicense("local_syncmirror", "XXXXXXX");
            }

            // The embedded shelf is added only when the resolved information names an internal
            // drive type, and it is filled with that drive.
            if (resolvedModelInformation.InternalDrive != null)
            {
                systemBuilder.WithEmbeddedShelf().Containing(resolvedModelInformation.InternalDrive);
            }

            int externalShelfCount = results.Consumption.ConsumedShelvesAndPorts.ExternalShelfCount;
            if (externalShelfCount > 0)
            {
                // External shelves are added at the consumed count, all of one resolved shelf type
                // holding one resolved drive type.
                systemBuilder.WithExternalShelves(resolvedModelInformation.ExternalShelf, externalShelfCount).Containing(resolvedModelInformation.ExternalDrive);
            }

            // Shelves are added full, so unless whole shelves were requested, the drives above the
            // consumed disk count are deleted. With a local sync mirror the surplus is split over
            // two pools, so 48 drives with 40 consumed gives 4 per pool. Integer division drops an
            // odd remainder: 41 consumed gives 3 per pool and leaves one drive above the consumed
            // count.
            if (!inputs.SystemBuildOptionSelections.WholeDiskShelf)
            {
                int poolCount = inputs.SystemBuildOptionSelections.LocalSyncMirror ? 2 : 1;
                int drivesToRemove = (systemBuilder.StorageSystem.AllDrives.Count() - results.Consumption.ConsumedDisks.TotalCount) / poolCount;
                for (int pool = 0; pool < poolCount; pool++)
                {
                    RemoveDrivesForThisPool(systemBuilder, pool, drivesToRemove);
                }
            }

            return systemBuilder.StorageSystem;
        }

        /// <summary>
        /// Picks the last shelf that holds drives of the given pool, preferring an external shelf.
        /// The embedded shelf is chosen first and replaced whenever external shelves exist. The
        /// method then deletes the last drive of that shelf the requested number of times.
        /// </summary>
        private void RemoveDrivesForThisPool(StorageSystemBuilder sysref, int pool, int drivesToRemove)
        {
            Shelf s = null;

            if (resolvedModelInformation.InternalDrive != null)
            {
                s = (
                                from shelf in sysref.StorageSystem.Shelves
                                where shelf.IsEmbedded
                                where (
                                                from drive in shelf.Drives
                                                where drive.Pool == pool
                                                select drive).Count() > 0
                                select shelf).Last();
            }

            int externalShelfCount = gatherer.Results.Consumption.ConsumedShelvesAndPorts.ExternalShelfCount;
            if (externalShelfCount > 0)
            {
                s = (
                                from shelf in sysref.StorageSystem.Shelves
                                where !shelf.IsEmbedded
                                where (
                                                from drive in shelf.Drives
                                                where drive.Pool == pool
                                                select drive).Count() > 0
                                select shelf).Last();
            }

            for (int counter = 0; counter < drivesToRemove; counter++)
            {
                s.Drives.Last().Delete();
            }
        }

        /// <summary>
        /// Resolves the selected drive and shelf for the model's version into candidate
        /// combinations and keeps the one bound to the selected model. Single() requires exactly
        /// one match and throws if there are none or several.
        /// </summary>
        private FuzzyDriveShelfAndSystemSelectionForNewSystems.ResolvedModelInformation DetermineResolvedModelInformationFromInputs(UserInputsAndSelectionsWeNeedToSave inputs)
        {
            var shelf = inputs.DiskShelfAndOperatingSystemSelections.SelectedShelf;
            var drive = inputs.DiskShelfAndOperatingSystemSelections.SelectedDrive;
            string ontap = inputs.SelectedModel.OntapVersion;

            return (from info in CommonMath.FuzzyDriveShelfAndSystemSelectionForNewSystems.ResolveModelInformation(drive, shelf, ontap)
                    where info.BoundPlatform.PlatformModel == inputs.SelectedModel.ModelNumber
                    select info).Single();
        }

        /// <summary>
        /// Controllers and creation information are paired by index, so the order of
        /// storageSystem.Controllers must match ControllerAggregateCreationInformation. For each
        /// controller, its aggregates are created before its policy spares are chosen.
        /// </summary>
        private void AddAggregates(StorageSystem storageSystem)
        {
            this.aggrBuilder = new AggregateBuilder(storageSystem);

            var controllers = storageSystem.Controllers.ToList();
            var creationInformation = gatherer.Results.CreationInformation;

            for (int index = 0; index < controllers.Count; index++)
            {
                var controller = controllers[index];
                var controllerInfo = creationInformation.ControllerAggregateCreationInformation[index];

                CreateAggregatesForController(controller, controllerInfo);
                AllocatePolicySparesForController(controller, controllerInfo);
            }
        }

        private void CreateAggregatesForController(Controller controller, ControllerAggregateCreationInformation controllerInfo)
        {
            foreach (SingleAggregateCreationInformation aggrInfo in controllerInfo.Aggregates)
            {
                CreateAggregate(controller, aggrInfo);
            }
        }

        /// <summary>
        /// Plans one aggregate on the controller's first drive group with the requested RAID type,
        /// group size, drive count and aggregate type. The last argument is 2 for a mirrored
        /// aggregate and 1 otherwise. The aggregate gets the next unused name built from auto_aggr.
        /// The dedicated-root flag is only ever set here when requested, never cleared.
        /// </summary>
        private void CreateAggregate(Controller controller, SingleAggregateCreationInformation aggrInfo)
        {
            MatchedDriveGroup driveGroup = (from dg in this.aggrBuilder.GetDriveGroupsForController(controller) select dg).First();

            RaidType raidType = aggrInfo.RaidType;
            int raidSize = aggrInfo.RaidSize;
            int diskCount = aggrInfo.DriveCountSummary.TotalCount;
            AggregateType aggrType = aggrInfo.AggrType;
            int mirrorType = aggrInfo.IsMirrored ? 2 : 1;

            var planner = this.aggrBuilder.BuildNewAggregatePlan(driveGroup, raidType, raidSize, diskCount, aggrType, 0, mirrorType);
            Aggregate aggr = planner.CreatePlannedAggregateAndPolicySpares(controller.GetNextUncontestedAggregateName("auto_aggr"));

            if (aggrInfo.IsDedicatedRoot)
            {
                aggr.IsDedicatedRoot = true;
            }
        }

        /// <summary>
        /// Groups the controller's first drive group by pool and marks the first Spares drives of
        /// each pool as policy spares owned by this controller. For example, Spares 2 with two
        /// pools marks 4 drives, and a pool with fewer drives gives all of them.
        /// </summary>
        private void AllocatePolicySparesForController(Controller controller, ControllerAggregateCreationInformation controllerInfo)
        {
            var driveGroup = (from dg in this.aggrBuilder.GetDriveGroupsForController(controller) select dg).First();
            var byPool = driveGroup.ToLookup(d => d.Pool);

            foreach (var group in byPool)
            {
                var spares = group.Take(controllerInfo.Spares);
                foreach (var drive in spares)
                {
                    drive.OwningController = controller;
                    drive.Role = "policyspare";
                }
            }
        }

        /// <summary>
        /// Applies every license selection to every controller, so all controllers end up with the
        /// same selected identifiers.
        /// </summary>
        private void AddLicenses(StorageSystem storageSystem)
        {
            foreach (Controller c in storageSystem.Controllers)
            {
                foreach (LicenseOptionSelection los in gatherer.Inputs.LicenseOptionSelections)
                {
                    UpdateOneLicense(c.Licenses, los);
                }
            }
        }

        /// <summary>
        /// Adds a checked license with a fixed key, and removes an unchecked one only if it is
        /// present. Licenses set earlier that are not among the selections are kept.
        /// </summary>
        private static void UpdateOneLicense(OptionDictionary licenses, LicenseOptionSelection selection)
        {
            string licenseName = selection.LicenseOption.LicenseIdentifier;
            if (selection.IsChecked)
            {
                licenses.Add(licenseName, "XXXXXXX");
            }
            else if (licenses.ContainsKey(licenseName))
            {
                licenses.Remove(licenseName);
            }
        }
    }
}
