/*
 * Turns one site's hardware solution into rows of a portable model. AddSolution takes one of two
 * paths. When the site has exactly one shared storage system and no pool-dedicated ones, every
 * pool's shelves go onto that single system. Otherwise each pool gets its own systems, and its
 * external shelves are split evenly among them. Each system row gets controller names built from
 * the site name and a per-site counter, and each shelf is filled with a disk part number that
 * DriveInformationForExport looks up in the platform's data set.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.CommonMath.Units;
using GaldaLor.Synergy.Data;
using GaldaLor.Synergy.Model.Portability;


namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
    /// <summary>
    /// One builder collects everything into a single Model; each AddSolution call appends the
    /// systems for one site, and the same site cannot be added twice.
    /// </summary>
    public class GaldaLorModelBuilder
    {
        /// <summary>
        /// Last system number handed out per site; an entry appears once the first system of a site
        /// is named, and its presence is also what marks the site as already added.
        /// </summary>
        private Dictionary<Site, int> systemNumberBySiteBasis;

        public GaldaLorModelBuilder()
        {
            Model = new PortableModel();
            systemNumberBySiteBasis = new Dictionary<Site, int>();
        }

        public PortableModel Model { get; private set; }
        /// <summary>
        /// Set by AddSolution and read by the counting and naming helpers, so it must be assigned
        /// before any system row is made.
        /// </summary>
        IGaldaLorSiteSolutionDetails CurrentSiteSolution { get; set; }

        public void AddSolution(IGaldaLorSiteSolutionDetails siteSolution)
        {
            // The check runs before CurrentSiteSolution changes, so a repeated site throws without
            // adding anything to Model.
            ComplainIfWeSawThisSiteBefore(siteSolution.Site);
            CurrentSiteSolution = siteSolution;

            // Example: one shared system with pools that have no dedicated systems takes this
            // branch; zero shared and two dedicated systems go to the else branch.
            if (ThisSiteHasJustOneSystem())
            {
                AddTrivialSystem();
            }
            else
            {
                ThrowExceptionOnMultipleSiteSharedStorageSystems();
                ThrowExceptionIfSharedAndPoolSystemsAreBothPresent();

                // Reaching this point means the shared count is zero, so a non-null entry here can
                // only have TotalCount 0; that case throws, and only a null shared entry goes on
                // to per-pool systems.
                if (CurrentSiteSolution.SiteSharedStorageSystemInformation != null)
                {
                    throw new SiteHardwareDeterminationException();
                }
                else
                {
                    foreach (var ph in siteSolution.PoolHardware)
                    {
                        CreateStorageSystemsForStoragePool(siteSolution.Site.Name, ph);
                    }
                }
            }
        }

        /// <summary>
        /// Builds one system row per dedicated system of the pool (a slice); each gets one internal
        /// shelf when the pool has internal shelves, plus an equal share of the external shelves.
        /// </summary>
        private void CreateStorageSystemsForStoragePool(string siteName, IPoolHardware poolHardware)
        {
            // there must be pool-dedicated systems defined here
            if (GetSystemCount(poolHardware.PoolDedicatedStorageSystemInformation) == 0)
            {
                // A pool without dedicated systems has nowhere to go on this path, because no
                // shared system exists here.
                throw new ArgumentOutOfRangeException("poolHardware");
            }

            var shelfType = poolHardware.ShelfInformation.ShelfType;
            var taggedPlatform = GetTaggedPlatform(poolHardware.PoolDedicatedStorageSystemInformation);


            // The external spec is the same for every slice, so it is built once; building it
            // already resolves the shelf name and disk part number and throws if either cannot be
            // found.
            DriveInformationForExport externalShelf = new DriveInformationForExport(
                poolHardware.StoragePool.DriveType,
                shelfType, poolHardware.ShelfInformation.ShelfInformation.ExternalDiskCount, taggedPlatform);

            int slices = GetPoolSliceCount(poolHardware);
            // slices is at least 1 here, because a zero dedicated count threw above.
            int shelvesPerSlice = GetShelvesPerSlice(poolHardware, slices);

            for (int slice = 0; slice < slices; slice++)
            {
                // The pool is passed so that controller names include the drive type when the site
                // has more than one pool.
                var singleSystem = MakeStorageSystemRow(taggedPlatform, poolHardware.StoragePool);

                if (poolHardware.ShelfInformation.ShelfInformation.InternalShelfCount > 0)
                {
                    DriveInformationForExport internalShelf = new DriveInformationForExport(
                        poolHardware.StoragePool.DriveType,
                        shelfType, poolHardware.ShelfInformation.ShelfInformation.InternalDiskCount, taggedPlatform);

                    AddShelvesToSystem(singleSystem, internalShelf, 1, true);
                }

                AddShelvesToSystem(singleSystem, externalShelf, shelvesPerSlice, false);
            }
        }

        private static DM.BoundPlatformOSRow GetTaggedPlatform(StorageSystemInformation sysInfo)
        {
            // The Tag must carry the bound platform/OS row; any other object makes the cast throw
            // InvalidCastException.
            var taggedPlatform = (DM.BoundPlatformOSRow)sysInfo.Tag;
            return taggedPlatform;
        }

        private static int GetPoolSliceCount(IPoolHardware poolHardware)
        {
            // Null dedicated information counts as one slice; otherwise there is one slice per
            // dedicated system.
            if (poolHardware.PoolDedicatedStorageSystemInformation == null)
            {
                return 1;
            }
            else
            {
                return poolHardware.PoolDedicatedStorageSystemInformation.TotalCount;
            }
        }

        private static int GetShelvesPerSlice(IPoolHardware poolHardware, int slices)
        {
            // Example: 6 external shelves over 2 systems gives 3 per system with remainder 0; 7
            // over 2 leaves remainder 1 and throws below.
            int shelvesPerSlice = poolHardware.ShelfInformation.ShelfInformation.ExternalShelfCount / slices;
            int remainder = poolHardware.ShelfInformation.ShelfInformation.ExternalShelfCount % slices;

            if (remainder > 0)
            {
                throw new NotImplementedException("Uneven shelf counts per storage system.");
            }
            return shelvesPerSlice;
        }



        /// <summary>
        /// Returns null when the site has no shared system; otherwise it adds a system row tied to
        /// no pool, so its controller names carry no drive type.
        /// </summary>
        private PortableModel.StorageSystemRow MakeSiteSharedSystemIfNecessary(IGaldaLorSiteSolutionDetails siteSolution)
        {
            if (siteSolution.SiteSharedStorageSystemInformation == null)
            {
                return null;
            }

            var versionedModel = GetTaggedPlatform(siteSolution.SiteSharedStorageSystemInformation);
            var sharedSystemNotBackedAnyParticularPool = MakeStorageSystemRow(versionedModel, null);
            return sharedSystemNotBackedAnyParticularPool;
        }

        private void ComplainIfWeSawThisSiteBefore(Site site)
        {
            if (systemNumberBySiteBasis.ContainsKey(site))
            {
                throw new ArgumentOutOfRangeException("site");
            }
        }

        private bool ThisSiteHasJustOneSystem()
        {
            // True only for exactly one shared system and zero dedicated systems across all pools;
            // null entries count as zero.
            return GetSystemCount(CurrentSiteSolution.SiteSharedStorageSystemInformation) == 1 &&
                    GetPoolHardwareSystemCountTotal() == 0;
        }

        int GetPoolHardwareSystemCountTotal()
        {
            // Sums TotalCount over all pools, with null entries counting as zero.
            return CurrentSiteSolution.PoolHardware.Sum(ph => GetSystemCount(ph.PoolDedicatedStorageSystemInformation));
        }

        /// <summary>
        /// Puts the internal and external shelves of every pool, in pool order, onto the one shared
        /// system row.
        /// </summary>
        void AddTrivialSystem()
        {
            var versionedModel = GetTaggedPlatform(CurrentSiteSolution.SiteSharedStorageSystemInformation);
            var normalSite = MakeStorageSystemRow(versionedModel, null);

            foreach (var ph in CurrentSiteSolution.PoolHardware)
            {
                var shelfType = ph.ShelfInformation.ShelfType;

                // For sites whose name begins with "Backup", the DS2246 shelf class replaces the
                // pool's own class, and that class then drives the vitals lookup and shelf naming
                // in DriveInformationForExport.
                if (CurrentSiteSolution.Site.Name.StartsWith("Backup"))
                {
                    shelfType = ShelfClass.DS2246;
                }

                // ThisSiteHasJustOneSystem already required every dedicated count to be zero, so a
                // non-null entry here is a zero-count one, and it throws.
                if (ph.PoolDedicatedStorageSystemInformation != null)
                {
                    // if we made it this far, there would be no pool shelves
                    throw new ArgumentOutOfRangeException();
                }

                var pool = ph.StoragePool;

                // At most one internal shelf is added per pool, whatever positive
                // InternalShelfCount holds.
                if (ph.ShelfInformation.ShelfInformation.InternalShelfCount > 0)
                {
                    DriveInformationForExport embeddedShelf;
                    embeddedShelf = new DriveInformationForExport(ph.StoragePool.DriveType, shelfType,
                                                                    ph.ShelfInformation.ShelfInformation.InternalDiskCount,
                                                                    versionedModel);

                    AddShelvesToSystem(normalSite, embeddedShelf, 1, true);
                }

                DriveInformationForExport externalShelf;
                externalShelf = new DriveInformationForExport(pool.DriveType, shelfType,
                                                                ph.ShelfInformation.ShelfInformation.ExternalDiskCount,
                                                                versionedModel);

                // All external shelves of the pool go onto the single system; a count of zero adds
                // none, but the external spec above must still resolve.
                AddShelvesToSystem(normalSite, externalShelf,
                                        ph.ShelfInformation.ShelfInformation.ExternalShelfCount, false);

            }
        }



        /// <summary>
        /// Adds count shelves of the spec's model to the system and fills each one with the spec's
        /// disk part number; a count of zero adds nothing.
        /// </summary>
        private static void AddShelvesToSystem(PortableModel.StorageSystemRow system, DriveInformationForExport exportSpec, int count, bool isInternal)
        {
            for (int i = 0; i < count; i++)
            {
                var shelfRow = system.AddShelfByModelIdentifier(exportSpec.ShelfIdentifier);

                if (isInternal)
                {
                    // The embedded flag is written both as imported channel text and as
                    // IsEmbedded, so the shelf row carries it in both forms.
                    shelfRow.ImportedChannel = "EMBEDDED=true";
                    // refine as we build, don't want to trust the above
                    shelfRow.IsEmbedded = true;
                }
                else
                {
                    shelfRow.ImportedChannel = "EMBEDDED=false";
                    shelfRow.IsEmbedded = false;
                }

                shelfRow.FillWithDisks(exportSpec.DiskIdentifier);
            }
        }

        private void ThrowExceptionOnMultipleSiteSharedStorageSystems()
        {
            // Only one shared system per site can be modelled, so more than one fails the whole
            // site.
            if (GetSystemCount(CurrentSiteSolution.SiteSharedStorageSystemInformation) > 1)
            {
                throw new SiteHardwareDeterminationException("Can't output model given >1 shared storage systems at a site.");
            }
        }

        private void ThrowExceptionIfSharedAndPoolSystemsAreBothPresent()
        {
            if (GetSystemCount(CurrentSiteSolution.SiteSharedStorageSystemInformation) > 0 && GetPoolHardwareSystemCountTotal() > 0)
            {
                throw new SiteHardwareDeterminationException("Can't output model given both shared site systems and dedicated pool systems");
            }
        }

        private static int GetSystemCount(StorageSystemInformation sysInfo)
        {
            // Null means no systems of that kind, so it counts as zero.
            if (sysInfo == null)
            {
                return 0;
            }
            else
            {
                return sysInfo.TotalCount;
            }
        }

        /// <summary>
        /// Every call takes the next system number for the current site, names the controllers, and
        /// copies the OS version and OS id from the bound row.
        /// </summary>
        private PortableModel.StorageSystemRow MakeStorageSystemRow(DM.BoundPlatformOSRow versionedModel, StoragePool pool)
        {
            var controllerCount = ExtendsPlatformModelRow.GetControllerCount(versionedModel.PlatformModelRow);
            var controllerNames = GenerateNewControllerNames(controllerCount, pool);

            var normalSite = Model.AddNewSystem(versionedModel.PlatformModelRow, controllerNames);
            normalSite.ImportedOperatingSystemVersion = versionedModel.OperatingSystemReleaseRow.Version;
            normalSite.DM_OSId = versionedModel.OSId;

            return normalSite;
        }

        /// <summary>
        /// Example: for site "East", third system, two controllers and no pool, the names are
        /// "East3a" and "East3b"; for a SATA pool at a site with two pools, the base becomes
        /// "EastSATA3".
        /// </summary>
        private string[] GenerateNewControllerNames(int controllerCount, StoragePool pool)
        {
            int number = GetNextStorageSystemNumberForCurrentSite();
            var singleControllerName = string.Format("{0}{1}", CurrentSiteSolution.Site.Name, number);

            // The drive-type infix is used only for pool-backed systems at sites that have more
            // than one pool.
            if (pool != null && CurrentSiteSolution.Site.StoragePools.Count > 1)
            {
                singleControllerName = string.Format("{0}{1}{2}", CurrentSiteSolution.Site.Name, NameDriveType(pool.DriveType), number);
            }
            
            // With more than two controllers GetAlphabetLetter throws, so only one- and
            // two-controller platforms can be named.
            if (controllerCount == 1)
            {
                return new string[] { singleControllerName };
            }
            else
            {
                return Enumerable.Range(0, controllerCount)
                                 .Select(i => singleControllerName + GetAlphabetLetter(i))
                                 .ToArray();
            }
        }

        public static string NameDriveType(DriveType type)
        {
            // Any drive type other than the two listed throws; SAS_FC yields a name containing a
            // slash.
            switch (type)
            {
                case DriveType.SAS_FC:
                    return "SAS/FC";
                case DriveType.NearLineSAS_SATA:
                    return "SATA";
            }
            throw new ArgumentOutOfRangeException("type");
        }

        private static char GetAlphabetLetter(int i)
        {
            switch (i)
            {
                case 0:
                    return 'a';
                case 1:
                    return 'b';
                default:
                    throw new ArgumentOutOfRangeException("i", "only two controllers per system supported");
            }
        }

        /// <summary>
        /// The first call for a site stores and returns 1; later calls increment and return the new
        /// value, so numbers run 1, 2, 3 across all systems of the site, whatever the pool.
        /// </summary>
        int GetNextStorageSystemNumberForCurrentSite()
        {
            var site = CurrentSiteSolution.Site;
            if (systemNumberBySiteBasis.ContainsKey(site))
            {
                return systemNumberBySiteBasis[site] += 1;
            }
            else
            {
                return systemNumberBySiteBasis[site] = 1;
            }
        }

        /// <summary>
        /// Resolves at construction the shelf model name and the single disk part number for a
        /// drive type, a shelf class and a drives-per-shelf count on a given bound platform.
        /// </summary>
        public class DriveInformationForExport
        {
            public DriveInformationForExport(DriveType driveType, ShelfClass shelfType, 
                    int drivesPerShelf, DM.BoundPlatformOSRow boundModel)
            {
                // The vitals supply the raw marketing capacity and rotational speed that the drive
                // rows must match below.
                var driveVitals = new DriveVitalsByType(boundModel, shelfType)[driveType];

                // Example: 24 drives become DS2246 only for class DS224Q or DS2246 and DS4243 otherwise,
                // while 14 depends on the drive type; any unlisted count leaves ShelfIdentifier
                // null, so the shelf lookup below matches nothing and Single throws.
                switch (drivesPerShelf)
                {
                    case 12:
                        ShelfIdentifier = "DS12-ESAS";
                        break;
                    case 20:
                        ShelfIdentifier = "DS20-ESAS";
                        break;
                    case 24:
                        if (shelfType.Equals(ShelfClass.DS224Q) || shelfType.Equals(ShelfClass.DS2246))
                        {
                            ShelfIdentifier = "DS2246";
                        }
                        else
                        {
                            ShelfIdentifier = "DS4243";
                        }
                        break;
                    case 14:
                        switch (driveType)
                        {
                            case DriveType.SAS_FC:
                                ShelfIdentifier = "DS14-Mk4-FC";
                                break;
                            case DriveType.NearLineSAS_SATA:
                                ShelfIdentifier = "DS14-Mk2-AT";
                                break;
                            default:
                                throw new NotImplementedException("Unimplemented drive type.");
                        }
                        break;
                }

                // The bound row's table belongs to a DM data set holding the Shelf and Drive
                // tables; exactly one shelf row must carry the chosen name.
                var dm = (DM) boundModel.Table.DataSet;
                var appropriateShelf = dm.Shelf.Rows.Cast<DM.ShelfRow>().Single(shelf => shelf.ShelfName.Equals(ShelfIdentifier));

                var bindingsMatchingSpec = boundModel.GetBoundPlatformOSDriveRows().Select(bposd => bposd.DriveRow);

                // Drives bound to this platform/OS must match both the capacity, compared exactly
                // as decimal, and the speed.
                bindingsMatchingSpec = bindingsMatchingSpec.Where(drive => drive.MarketingCapacity_GB == (decimal)driveVitals.RawMarketingCapacity
                                        && drive.DriveSpeed == driveVitals.RotationalSpeed_kRPM);

                // Keeps only drives that have a shelf-drive binding to the chosen shelf.
                List<DM.DriveRow> possibleDrives = bindingsMatchingSpec.Where(drive => DriveIsCompatibleWithShelf(drive, appropriateShelf))
                                                                       .ToList();
                // When no drive qualifies and the platform has an embedded shelf (id above zero),
                // drives bound to the embedded shelf are used instead; this fallback checks
                // capacity and availability but not speed.
                if (possibleDrives.Count == 0 && boundModel.PlatformModelRow.EmbeddedShelfId > 0)
                {
                    var drivebindingsForBoundModel = boundModel.GetEmbeddedDriveShelfBindings().Select(bpshelf => bpshelf.DriveRow);

                    Func<DM.DriveRow, bool> driveIsntPastTheirEol =
                                                drive => !drive.IsPastKnownEndOfAvailability()
                                                && drive.MarketingCapacity_GB == (decimal)driveVitals.RawMarketingCapacity;

                    // Distinct collapses repeated bindings of the same drive; Single still throws
                    // if zero or several different drives remain.
                    var singleDriveRow = drivebindingsForBoundModel.Where(driveIsntPastTheirEol).Distinct().Single();

                    DiskIdentifier = singleDriveRow.PartNumber;
                }
                else
                {
                    // Single throws unless exactly one drive matched, so two part numbers with the
                    // same capacity and speed on this shelf make construction fail.
                    var singleDriveRow = possibleDrives.Single();
                    DiskIdentifier = singleDriveRow.PartNumber;
                }
            }

            private static bool DriveIsCompatibleWithShelf(DM.DriveRow drive, DM.ShelfRow shelf)
            {
                // True when any shelf-drive binding of the drive points at the shelf's id.
                return drive.GetBoundShelfDriveRows()
                            .Where(bsd => bsd.ShelfId == shelf.ShelfId)
                            .Count() > 0;
            }


            void ConfigureForDSxx_ESAS(DriveType driveType)
            {
                switch (driveType)
                {
                    case DriveType.SAS_FC:
                        DiskIdentifier = "X289A";
                        break;
                    case DriveType.NearLineSAS_SATA:
                        DiskIdentifier = "X298A";
                        break;
                }
            }

            /// <summary>
            /// Both identifiers are set once in the constructor: the shelf name goes to
            /// AddShelfByModelIdentifier, and the part number is used to fill each shelf.
            /// </summary>
            public string ShelfIdentifier { get; private set; }
            public string DiskIdentifier { get; private set; }
        }
    }
}
