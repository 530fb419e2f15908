/*
 * Builds lookup tables once, in a static constructor, from the shared data model. Drive rows are
 * grouped into FuzzyDrive choices by whole marketing capacity and drive class, and shelf rows into
 * FuzzyShelf choices by name and slot count; reverse maps and a shelf-to-supported-drives map sit
 * alongside them. Callers narrow a pick in order: GetAvailableDrives, then
 * GetAvailableShelvesGivenDriveChoice, then GetAvailableOperatingSystemsGivenDriveAndShelfChoice.
 * The last step keeps only releases for which ResolveModelInformation finds at least one platform,
 * so every offered combination resolves to concrete platform, shelf and drive rows, memoised in a
 * shared cache keyed by drive, shelf and version.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GaldaLor.Synergy.Data;
using GaldaLor.Synergy.CommonMath.Units;
using BoundPlatformOSDriveRow = GaldaLor.Synergy.Data.DM.BoundPlatformOSDriveRow;
using BoundPlatformOSRow = GaldaLor.Synergy.Data.DM.BoundPlatformOSRow;
using BoundPlatformOSShelfRow = GaldaLor.Synergy.Data.DM.BoundPlatformOSShelfRow;
using DriveRow = GaldaLor.Synergy.Data.DM.DriveRow;
using OperatingSystemReleaseRow = GaldaLor.Synergy.Data.DM.OperatingSystemReleaseRow;
using PlatformModelRow = GaldaLor.Synergy.Data.DM.PlatformModelRow;
using ShelfRow = GaldaLor.Synergy.Data.DM.ShelfRow;

namespace GaldaLor.Synergy.CommonMath
{
    /// <summary>
    /// All state is static and filled once, so a key missing from driveMap or shelfMap makes the
    /// indexer lookups in the public methods throw KeyNotFoundException rather than return an empty
    /// result.
    /// </summary>
    public static class FuzzyDriveShelfAndSystemSelectionForNewSystems
    {
        /// <summary>
        /// Data Model
        /// </summary>
        private static DM dataManager = null;

        /// <summary>
        /// given a FuzzyDrive, which DriveRows match against it?
        /// </summary>
        private static Dictionary<FuzzyDrive, HashSet<DriveRow>> driveMap = null;

        /// <summary>
        /// given a FuzzyShelf, which ShelfRows match against it?
        /// </summary>
        private static Dictionary<FuzzyShelf, HashSet<ShelfRow>> shelfMap = null;

        /// <summary>
        /// given a version, which OperatingSystemRelease is it?
        /// </summary>
        private static Dictionary<string, OperatingSystemReleaseRow> releaseMap = null;

        /// <summary>
        /// given a ShelfRow, which FuzzyShelf is it?
        /// </summary>
        private static Dictionary<ShelfRow, FuzzyShelf> shelfRowToFuzzyShelfMap = null;

        /// <summary>
        /// given a DriveRow, which FuzzyDrive is it?
        /// </summary>
        private static Dictionary<DriveRow, FuzzyDrive> driveRowToFuzzyDriveMap = null;

        /// <summary>
        /// given a ShelfRow, which DriveRows are valid as DrivesContained in that shelf?
        /// </summary>
        private static Dictionary<ShelfRow, HashSet<DriveRow>> shelfDriveSupportedMap = null;

        /// <summary>
        /// This is a cache of the results of ResolveModelInformation
        /// </summary>
        private static Dictionary<Tuple<FuzzyDrive, FuzzyShelf, string>, IEnumerable<ResolvedModelInformation>> resolutionCache = null;

        /// <summary>
        /// A simple class wrapping the combination of a PlatformModelRow and now ExternalShelf
        /// and how to optimally communicate with it (ExternalDrive), as well as an InternalShelf and InternalDrive that might accompany
        /// </summary>
        public class ResolvedModelInformation
        {
            // PlatformModelRow or ExternalShelf should ALWAYS be available
            public BoundPlatformOSRow BoundPlatform { get; set; } // a column mapping operating system to platform
            /// <summary>
            /// Null when no external shelf of the chosen kind fits and the platform resolves only
            /// through its own built-in shelf.
            /// </summary>
            public ShelfRow ExternalShelf { get; set; }
            /// <summary>
            /// Set only together with ExternalShelf, and always to one of the matching drive rows
            /// that ExternalShelf accepts.
            /// </summary>
            public DriveRow ExternalDrive { get; set; }

            // if there is an internal shelf and/or drive, it will be specified here
            public ShelfRow InternalShelf { get; set; }
            /// <summary>
            /// Null when the platform has no built-in shelf or none of the matching drives fits it.
            /// </summary>
            public DriveRow InternalDrive { get; set; }

            public override string ToString()
            {
                // Relies on BoundPlatform and its PlatformModelRow being set, which holds for
                // every instance built here because candidates with no platform are filtered out
                // before resolution.
                return BoundPlatform.PlatformModelRow.Name;
            }
        }

        /// <summary>
        /// Static constructor to initialize all the data
        /// </summary>
        static FuzzyDriveShelfAndSystemSelectionForNewSystems()
        {
            dataManager = null;
            // Only releases whose Version starts with "7" or "8" enter releaseMap; any other
            // version passed to ResolveModelInformation throws KeyNotFoundException at the
            // releaseMap lookup.
            dataManager = LazyDataManagerLoader.DataManager;

            // build a list of operating systems of interest
            IEnumerable<OperatingSystemReleaseRow> interesting = dataManager.OperatingSystemRelease.Rows.Cast<OperatingSystemReleaseRow>()
                .Where(release => release.Version.StartsWith("7") || release.Version.StartsWith("8"))
                .Distinct();

            // debug write all systems we will wish to work with
            Console.WriteLine(string.Join("\r\n", interesting.Select(r => r.Version)));

            // build a map for quick lookups against that list of operating systems
            releaseMap = interesting.ToDictionary(releaseRow => releaseRow.Version);

            // build shelf maps
            BuildShelfMaps();

            // build drive maps
            BuildDriveMap();

            // Maps every shelf row, including those IsShelfRowAllowed rejects, to the drive rows
            // bound to it; resolution reads it for containment checks.
            BuildShelfDriveSupportMap();

            // Must run after every map exists, because it calls the public query chain, which
            // reaches ResolveModelInformation; as a side effect it fills resolutionCache for each
            // drive, shelf and release it tries.
            PruneDrivesWhichLeadNowhere();
        }

        /// <summary>
        /// Removes a FuzzyDrive from driveMap as soon as one of its offered shelves yields no
        /// operating system, so every drive that remains has at least one release for each shelf
        /// listed for it.
        /// </summary>
        private static void PruneDrivesWhichLeadNowhere()
        {
            // ToList snapshots the keys, so driveMap.Remove inside the loop does not invalidate
            // the enumeration.
            foreach (FuzzyDrive drive in GetAvailableDrives().ToList())
            {
                // Also snapshotted, because the shelf query is deferred and reads driveMap while
                // the loop body may change it.
                foreach (FuzzyShelf shelf in GetAvailableShelvesGivenDriveChoice(drive).ToList())
                {
                    List<OperatingSystemReleaseRow> availableOperatingSystems = GetAvailableOperatingSystemsGivenDriveAndShelfChoice(drive, shelf).ToList();
                    if (availableOperatingSystems.Count == 0)
                    {
                        driveMap.Remove(drive);
                        // Once the drive is removed its other shelves need no check; break leaves
                        // only the inner loop, and the outer loop moves on to the next drive.
                        break;
                    }
                }
            }
        }

        /// <summary>
        /// Given this knowledge, Provide an enumerator which lists all the available disks
        /// </summary>
        /// <returns></returns>
        public static IEnumerable<FuzzyDrive> GetAvailableDrives()
        {
            // Returns the live key collection, not a copy, so it reflects driveMap as it stands
            // when enumerated, without pruned drives.
            return driveMap.Keys;
        }

        /// <summary>
        /// What drive model rows does this fuzzy drive represent
        /// </summary>
        /// <param name="drive"></param>
        /// <returns></returns>
        public static IEnumerable<DriveRow> GetDriveModels(FuzzyDrive drive)
        {
            // Throws KeyNotFoundException for a drive not in driveMap, including one removed by
            // pruning.
            return driveMap[drive];
        }

        public static IEnumerable<ShelfRow> GetShelf(FuzzyShelf shelf)
        {
            // Shelf rows grouped under the given FuzzyShelf; the "No Shelf" entry maps to an empty
            // set.
            return shelfMap[shelf];
        }

        /// <summary>
        /// Given a CHOICE of a disk, provde a list of shelves which support a config which ALSO supports this drive
        /// the set of shelves DOES NOT include "all internal" as an alternative.
        /// </summary>
        /// <param name="drive"></param>
        /// <returns></returns>
        public static IEnumerable<FuzzyShelf> GetAvailableShelvesGivenDriveChoice(FuzzyDrive drive)
        {
            // which drive models match this drive
            HashSet<DriveRow> drives = driveMap[drive];

            // which distinct shelves match this drive, including regard for the DriveSlotCount being 0 for internal shelves
            IEnumerable<ShelfRow> shelves = drives.SelectMany(driveRow => driveRow.GetBoundShelfDriveRows())
                                                  .Select(shelfDriveRow => shelfDriveRow.ShelfRow)
                                                  .Where(shelfRow => IsShelfRowAllowed(shelfRow)).Distinct();

            // convert all these shelves to a FuzzyShelf
            IEnumerable<FuzzyShelf> fuzzyShelves = shelves.Select(shelfRow => shelfRowToFuzzyShelfMap[shelfRow]).Distinct(new FuzzyShelf.FuzzyShelfComparer());

            // Count() evaluates the deferred query here, and the returned query is evaluated again
            // when the caller enumerates it. Example: a drive bound only to shelves that
            // IsShelfRowAllowed rejects has no fuzzy shelves, so the caller is offered only
            // zero-slot entries such as "No Shelf".
            if (fuzzyShelves.Count() == 0)
            {
                // inject the All Internal disk configs into the shelves set, but only AFTER they're possibly totally empty, otherwise the drive will have options it shouldn't
                return shelfMap.Keys.Where(s => s.SlotCount == 0);
            }

            // return whatever fuzzy shelves we've found
            return fuzzyShelves;
        }

        /// <summary>
        /// Only 24-slot and 14-slot shelves count as selectable external shelves; a 0-slot shelf or
        /// any other count returns false.
        /// </summary>
        public static bool IsShelfRowAllowed(ShelfRow shelfRow)
        {
            return shelfRow.DriveSlotCount == 24 || shelfRow.DriveSlotCount == 14;
        }

        public static string GetFuzzyShelfName(ShelfRow shelfRow)
        {
            switch (shelfRow.DriveSlotCount)
            {
                // A 24-slot row with 2 rack units gets the first name and any other rack height
                // the second, so 24-slot models that differ only in height get different names.
                case 24: return (shelfRow.RackUnits == 2) ? "DS2246" : "DS4243";
                case 14: return "DS14";
            }
            // Other slot counts, including 0, give a null Name; such rows still form their own
            // shelfMap group in BuildShelfMaps.
            return null;
        }

        /// <summary>
        /// Intersects the releases reachable through the drive's platform bindings with those bound
        /// to the shelf's rows, then keeps only releases in releaseMap that resolve to at least one
        /// platform.
        /// </summary>
        public static IEnumerable<OperatingSystemReleaseRow> GetAvailableOperatingSystemsGivenDriveAndShelfChoice(FuzzyDrive drive, FuzzyShelf shelf)
        {
            // which drive models match this drive
            HashSet<DriveRow> drives = driveMap[drive];

            // what external operating systems are available with this drive (not considering internal shelves)
            IEnumerable<OperatingSystemReleaseRow> externalOSAvailable = drives.SelectMany(driveModel => driveModel.GetBoundPlatformOSDriveRows())
                .Where(bposd => bposd.BoundPlatformOSRow.PlatformModelRow != null)
                .Select(bposd => bposd.BoundPlatformOSRow.OperatingSystemReleaseRow);

            // filter the set of available operating systems to include only the one specified
            HashSet<OperatingSystemReleaseRow> internalOSAvailable = shelfMap[shelf].SelectMany(shelfRow => shelfRow.CachedBoundPlatformOSShelfRows).Select(bposr => bposr.CachedBoundPlatformOS.CachedOperatingSystemRelease).ToHashSet();

            // optionally add the external set to the internal set if this is an all internal shelf
            // this will be special-cased again in the resolution process
            if (shelf.SlotCount == 0)
            {
                // For a zero-slot choice the drive's own releases are added, so the Contains
                // filter below cannot drop any of them; for "No Shelf", whose row set is empty,
                // the set ends up exactly equal to those releases.
                internalOSAvailable.UnionWith(externalOSAvailable);
            }

            // A release can appear once per drive binding; resolution is cached per drive, shelf
            // and version, so repeats cost only a lookup, and Distinct removes duplicates at the
            // end. The chain is deferred, so resolution runs when the caller enumerates it.
            return externalOSAvailable
                .Where(release => releaseMap.ContainsKey(release.Version)) // these are the available RELEASES, meaning version 7 or 8
                .Where(internalOSAvailable.Contains)                       // we restrict to a set of only the internal available set
                .Where(release => ResolveModelInformation(drive, shelf, release.Version).Count() > 0)
                .Distinct();
        }

        private static void BuildShelfMaps()
        {
            // Every shelf row lands in exactly one group, which is what lets the reverse map below
            // be built with ToDictionary without duplicate-key errors.
            shelfMap = dataManager.Shelf.Rows
                .Cast<ShelfRow>()
                .GroupBy(s => new FuzzyShelf {
                    Name = GetFuzzyShelfName(s),
                    SlotCount = s.DriveSlotCount
                })
                .ToDictionary(group => group.Key, group => group.ToHashSet());

            // inject an "internal" shelf with an empty set
            FuzzyShelf allInternalFuzzyShelf = new FuzzyShelf
            {
                Name = "No Shelf",
                SlotCount = 0
            };

            // Added after grouping and with no rows, so it never appears in
            // shelfRowToFuzzyShelfMap; GetAvailableShelvesGivenDriveChoice reaches it through its
            // zero SlotCount.
            shelfMap[allInternalFuzzyShelf] = new HashSet<ShelfRow>();

            // for each the keys collection, create a tidy little tuple mapping it to the set of child keys
            var shelfToFuzzyShelf = from fuzzy in shelfMap.Keys
                                    from shelf in shelfMap[fuzzy]
                                    select new { Fuzzy = fuzzy, Shelf = shelf };

            // build a mapping of ShelfRow to FuzzyShelf
            shelfRowToFuzzyShelfMap = shelfToFuzzyShelf.ToDictionary(item => item.Shelf, item => item.Fuzzy);
        }

        private static void BuildDriveMap()
        {
            // A drive row becomes choosable only if it is not past its end of availability and has
            // at least one shelf binding and at least one platform/OS binding; the remaining rows
            // are grouped by the FuzzyDrive built for each.
            driveMap = dataManager.Drive.Where(d => !d.IsPastKnownEndOfAvailability())

                                        // only allow drives which actually have shelf to drive bindings
                                        .Where(d => d.GetBoundShelfDriveRows().Count() > 0) // list of shelves to drives allowed

                                        // only allow drives which actually HAVE at least some OS settings
                                        .Where(d => d.GetBoundPlatformOSDriveRows().Count() > 0) // list of os settings

                                        .GroupBy(d => MakeFuzzyDriveFromDriveRow(d))
                                        .ToDictionary(g => g.Key, g => new HashSet<DriveRow>(g));

            // we need this reverse-mapping, as well
            driveRowToFuzzyDriveMap = new Dictionary<DriveRow, FuzzyDrive>();
            // Each row belongs to exactly one group, so each gets exactly one reverse entry.
            foreach (var keyValuePair in driveMap)
            {
                FuzzyDrive fuzzyDrive = keyValuePair.Key;
                foreach (var driveRow in keyValuePair.Value)
                {
                    driveRowToFuzzyDriveMap[driveRow] = fuzzyDrive;
                }
            }
        }

        private static FuzzyDrive MakeFuzzyDriveFromDriveRow(DriveRow driveRow)
        {
            // The (int) cast drops any fractional part of the marketing capacity, so rows with the
            // same drive class and the same whole-number capacity produce equal field values.
            return new FuzzyDrive
            {
                RawMarketingCapacity_GB = (int)driveRow.MarketingCapacity_GB,
                DriveType = driveRow.GetDriveClass()
            };
        }

        private static void BuildShelfDriveSupportMap()
        {
            // Built over all shelf rows with no availability filter, so drive rows excluded from
            // driveMap still appear here; resolution intersects these sets with drive sets that
            // were already filtered.
            shelfDriveSupportedMap = new Dictionary<ShelfRow, HashSet<DriveRow>>();

            foreach (ShelfRow shelfRow in dataManager.Shelf.Rows)
            {
                IEnumerable<DriveRow> supportedDrives = shelfRow.GetBoundShelfDriveRows().Select(bsd => bsd.DriveRow);

                // A HashSet gives constant-time Contains and Overlaps in the resolution loop.
                shelfDriveSupportedMap[shelfRow] = new HashSet<DriveRow>(supportedDrives);
            }
        }

        /// <summary>
        /// Given a definition of a FuzzyDrive (the "choice" of a drive kind to use), and given a specific shelf
        /// (or "all internal" option), provide a list of the RESOLUTION matches, that is, ESSENTIALLY, an INDEPENDENT
        /// parallel BOM entry, in that this provides all the information needed to make a decision of what to add to 
        /// a BOM
        /// </summary>
        /// <param name="drive"></param>
        /// <param name="shelf"></param>
        /// <param name="version"></param>
        /// <returns></returns>
        public static IEnumerable<ResolvedModelInformation> ResolveModelInformation(FuzzyDrive drive, FuzzyShelf shelf, string version)
        {
            // see if we have a cached resolution
            if (resolutionCache == null)
            {
                // Created lazily on first use and kept for the process; entries are never evicted,
                // including those for drives that pruning later removes.
                resolutionCache = new Dictionary<Tuple<FuzzyDrive, FuzzyShelf, string>, IEnumerable<ResolvedModelInformation>>();
            }

            // Tuple equality compares the three components, so the cache hits only when FuzzyDrive
            // and FuzzyShelf compare equal by their own Equals and the version string matches
            // exactly.
            Tuple<FuzzyDrive, FuzzyShelf, string> inputRepresentation = new Tuple<FuzzyDrive, FuzzyShelf, string>(drive, shelf, version);

            // check the cache first
            if (resolutionCache.ContainsKey(inputRepresentation))
            {
                return resolutionCache[inputRepresentation];
            }

            // otherwise, do the real work
            OperatingSystemReleaseRow releaseRow = releaseMap[version];

            // now get the list of associated BOUND platform models for this
            // we want to filter out platforms past their end of availability
            var bpCandidates = releaseRow.GetBoundPlatformOSRows().Cast<BoundPlatformOSRow>()
                .Where(bp => bp.PlatformModelRow != null && !bp.PlatformModelRow.IsPastKnownEndOfAvailability()) 
                
                // eliminate also OEM platforms for now
                .Where(bp => bp.PlatformModelRow.Name.StartsWith("FAS") || bp.PlatformModelRow.Name.StartsWith("V"));

            // Candidates are the release's platform bindings that name a platform not past its end
            // of availability and whose name starts with one of the two accepted prefixes.
            List<ResolvedModelInformation> result = new List<ResolvedModelInformation>();
            foreach (BoundPlatformOSRow bplatformRow in bpCandidates)
            {
                // A null result means this platform has no shelf and drive pairing for the pick;
                // such platforms are skipped rather than failing the whole resolution.
                ResolvedModelInformation rmi = GetResolvedModelInformationForBoundPlatform(bplatformRow, shelf, drive);
                if (rmi != null)
                {
                    result.Add(rmi);
                }
            }

            // cache it
            var answer = result.AsEnumerable();
            // Empty results are cached too, so a pick with no platform is not recomputed; every
            // later hit returns the same list instance.
            resolutionCache[inputRepresentation] = answer;
            return answer;
        }


        /// <summary>
        /// Given: 
        /// 
        /// A fuzzy shelf
        /// A fuzzy drive
        /// A formal platform binding which associates a version of ontap with a platform, such as 8.2-P1 => FAS3240
        /// 
        /// We need to find both a drive and a physical shelf. Assuming that the size of the drive matches, there should be #ASSOCIATIONS DRIVE TO SHELF
        /// that are valid.    Most likely, but not always, there will be exactly 1 valid disk association. These associations are held in 
        /// cross map tables which we need to look up:
        /// 
        ///   driveMap                        : Fuzzy Drive  => { 0..*  List<FormalDriveObject> }
        ///   shelfMap                        : Fuzzy shelf  => { 0..*  List<FormalShelfObject> }
        /// 
        /// One of the drive objects in the set found in driveMap should be capable of representing an actual drive that can be plugged into one of
        /// the shelves in the set wrought with the aid of shelfMap
        /// 
        /// The process is therefore a large "two depth" search. First we need to see if we can find a "formal" disk that supports the "large" shelf
        /// then we need to see if we can find a formal disk that actually exists in a formal "small" shelf
        /// 
        /// </summary>
        /// <param name="shelf"></param>
        /// <param name="drive"></param>
        /// <param name="boundPlatform"></param>
        /// <returns></returns>
        private static ResolvedModelInformation GetResolvedModelInformationForBoundPlatform(BoundPlatformOSRow boundPlatform, FuzzyShelf shelf, FuzzyDrive drive)
        {
            // get the distinct summary detail for all the shelf<->drive bindings at this setting
            // make a shallow copy of the set so we can work with it and modify it as needed
            HashSet<DriveRow> matchingDrives = new HashSet<DriveRow>(boundPlatform.GetBoundPlatformOSDriveRows().Cast<BoundPlatformOSDriveRow>().Select(bposd => bposd.DriveRow).Where(d => d.MarketingCapacity_GB == drive.RawMarketingCapacity_GB));
            // The capacity filter compares each row's marketing capacity with the FuzzyDrive's
            // whole-number capacity. Intersecting with driveMap[drive] then also requires the same
            // drive class and a row that passed BuildDriveMap's checks. Example: a platform bound
            // to two rows of this capacity, only one of them in the group, keeps just that one.
            matchingDrives.IntersectWith(driveMap[drive]);

            #region handle the external shelf mapping and associated drive selection

            // This query is deferred, so it is enumerated again by Count() and again by
            // FirstOrDefault() below.
            IEnumerable<ShelfRow> externalShelves = GetExternalShelves(boundPlatform, shelf, matchingDrives);

            // The platform's own built-in shelf, if it has one; it is taken from the platform
            // whatever FuzzyShelf was chosen.
            ShelfRow internalShelf = boundPlatform.PlatformModelRow.ShelfRow;

            // With no external shelf of the chosen kind, only a platform with a built-in shelf can
            // still produce a result, and that result then carries no external part.
            if (externalShelves.Count() == 0)
            {
                if (internalShelf == null)
                {
                    return null;
                }
            }

            // find the first shelf that has a drive that's present in our set of matching drives, this biases toward the FIRST drive found, not the optimal drive
            DriveRow externalDrive = null;
            // The first shelf in binding order wins; no ranking among several matching shelves is
            // applied.
            ShelfRow externalShelf = externalShelves.FirstOrDefault();

            if (externalShelf != null)
            {
                HashSet<DriveRow> externalShelfDriveSupportMap = shelfDriveSupportedMap[externalShelf];
                // GetExternalShelves keeps only shelves that accept some row in matchingDrives, so
                // First finds a drive here; which one is decided by HashSet enumeration order.
                externalDrive = matchingDrives.First(d => externalShelfDriveSupportMap.Contains(d));
            }

            DriveRow internalDrive = null;
            if (internalShelf != null)
            {
                HashSet<DriveRow> internalShelfDriveSupportMap = shelfDriveSupportedMap[internalShelf];
                // Unlike the external shelf, the built-in shelf was never checked against
                // matchingDrives, so this may find nothing and leave internalDrive null.
                internalDrive = matchingDrives.FirstOrDefault(d => internalShelfDriveSupportMap.Contains(d));
            }

            // Example: a platform with only a built-in shelf that accepts none of the matching
            // drives reaches here with both drives null and is dropped from
            // ResolveModelInformation's list.
            if (internalDrive == null && externalDrive == null)
            {
                return null;
            }

            #endregion handle the external shelf mapping and associated drive selection

            if (internalShelf == null && externalShelf == null)
            {
                return null;
            }

            // return the selected association
            return new ResolvedModelInformation
            {
                BoundPlatform = boundPlatform,
                ExternalShelf = externalShelf,
                ExternalDrive = externalDrive,
                InternalShelf = internalShelf,
                InternalDrive = internalDrive
            };
        }

        private static IEnumerable<ShelfRow> GetExternalShelves(BoundPlatformOSRow boundPlatform, FuzzyShelf shelf, IEnumerable<DriveRow> matchingDrives)
        {
            // Keeps the binding's shelf rows whose FuzzyShelf equals the chosen one and that
            // accept at least one matching drive.
            return
                            boundPlatform.GetBoundPlatformOSShelfRows().Cast<BoundPlatformOSShelfRow>()
                                .Select(bpos => bpos.ShelfRow)
                                .Where(s => shelfRowToFuzzyShelfMap[s].Equals(shelf))
                                .Where(s => ThisShelfSupportsOneOfTheseDrives(s, matchingDrives));
        }

        private static bool ThisShelfSupportsOneOfTheseDrives(ShelfRow shelfRow, IEnumerable<DriveRow> drives)
        {
            // faster for lookup. note the overloading for "Contains" : probably not valid in all cases for order of hashing, but is valid for drive rows
            HashSet<DriveRow> shelfSupportedDrives = shelfDriveSupportedMap[shelfRow];
            // A new set is built from the drives on every call, which happens once per candidate
            // shelf.
            HashSet<DriveRow> setOfDrives = new HashSet<DriveRow>(drives);

            // True when at least one drive is in both sets; an empty drive set always gives false.
            return shelfSupportedDrives.Overlaps(setOfDrives);
        }

        /// <summary>
        /// determine if this drive is a drive is available (in theory) to ship
        /// </summary>
        /// <param name="driveRow"></param>
        /// <returns></returns>
        [Obsolete("use driveRow.IsPastKnownEndOfAvailability")]
        public static bool IsDriveAvailable(DriveRow driveRow)
        {
            // An unset EOA counts as available; otherwise the EOA must be later than the current
            // local time.
            return driveRow.IsEOANull() || driveRow.EOA > DateTime.Now;
        }

        /// <summary>
        /// determine if this platform object is available (in theory) to ship
        /// </summary>
        /// <param name="platformModelRow"></param>
        /// <returns></returns>
        [Obsolete("use platformModelRow.IsPastKnownEndOfAvailability")]
        public static bool IsPlatformAvailable(PlatformModelRow platformModelRow)
        {
            // Same rule as the row's own method, inverted so it reads as availability.
            return ! platformModelRow.IsPastKnownEndOfAvailability();
        }

        /// <summary>
        /// Extension on FuzzyDrive that summarises its grouped drive rows; the key must still be in
        /// driveMap, so a drive removed by pruning throws KeyNotFoundException.
        /// </summary>
        public static FuzzyDriveSizingDetails GetFuzzyDriveSizingDetails(this FuzzyDrive fuzzyDrive)
        {
            // add the marketing capacity and DriveClass
            HashSet<DriveRow> drives = driveMap[fuzzyDrive];

            // The smallest right-sized capacity in the group is used; differing marketing
            // capacities or drive classes below still throw InvalidOperationException from Single().
            KiB minRightSizedCapacity = drives.Select(d => (KiB)d.RightSizedCapacity_KiB).OrderBy(size => (decimal)size).First();
            // The largest high physical capacity in the group is used, with values cast to decimal
            // for ordering. Example: rows at 100 and 120 give 120.
            KiB highPhysicalCapacity = drives.Select(d => (KiB)d.HighPhysCapacity_KiB).OrderByDescending(size => (decimal)size).First();
            GB marketingCapacity = drives.Select(d => (GB)d.MarketingCapacity_GB).Distinct().Single();
            // The fastest model sets the speed, so rows at 10000 and 15000 RPM give 15000; this
            // value goes into the summary and is also passed on its own.
            decimal topSpeed_RPM = drives.Select(d => d.DriveSpeed).OrderByDescending(speed => speed).First();
            DriveType driveClass = drives.Select(d => d.GetDriveClass()).Distinct().Single();

            // Capacities read in KiB are converted to GiB for the summary.
            DriveSummary driveSummary = new DriveSummary(driveClass,
                topSpeed_RPM,
                marketingCapacity,
                (GiB)minRightSizedCapacity,
                (GiB)highPhysicalCapacity
                );

            return new FuzzyDriveSizingDetails(driveSummary, topSpeed_RPM);
        }
    }
}
