/*
 * Extension methods on OntapVersion decide which OS releases get configuration advice.
 * StorageSystemCompatibilityInformation takes one platform/OS binding row and derives its
 * supported drives, its embedded shelf, its external shelves and a shelf-to-drive lookup. It is
 * built either from a model name and version string, resolved through the shared data manager, or
 * from a binding row directly. All its work happens in the constructor, whose steps depend on one
 * another, and afterwards it only exposes the results read-only.
 */
using GaldaLor.Synergy.Data;
using System;
using System.Collections.Generic;
using System.Linq;
using GaldaLor.Synergy.Core.Aspects;
using DriveRow = GaldaLor.Synergy.Data.DM.DriveRow;
using ShelfRow = GaldaLor.Synergy.Data.DM.ShelfRow;
using BoundPlatformOSRow = GaldaLor.Synergy.Data.DM.BoundPlatformOSRow;
using BoundPlatformOSDriveRow = GaldaLor.Synergy.Data.DM.BoundPlatformOSDriveRow;
using BoundPlatformOSShelfRow = GaldaLor.Synergy.Data.DM.BoundPlatformOSShelfRow;
using BoundShelfDriveRow = GaldaLor.Synergy.Data.DM.BoundShelfDriveRow;

namespace GaldaLor.Synergy.CommonMath
{
    /// <summary>
    /// This static class provides extension methods to make illustrator c-mode feature
    /// support checks less error-prone, as well as a single place to house the OS rev
    /// matrix logic.
    /// </summary>
    public static class OntapVersionSupportCoverageLimiter
    {
        /// <summary>
        /// This determines whether a specified ONTAP version supports being provided configuration
        /// advice for specifying new systems.  Hard OS rev limits on c-mode feature support is located
        /// in this method within this file (synergy\SynCmn\CommonMath\CommonMath\OntapVersionSupportCoverageLimiter.cs)
        /// </summary>
        /// <param name="version">The ONTAP version to check for support</param>
        /// <returns>True if supported; false otherwise.</returns>
        public static bool IsSupportedForSpecifyingNewSystems(this OntapVersion version)
        {
            // Every Epic 8 version qualifies, but Epic 7 only from Major 2 up. So 7.2 and 7.3
            // return true, 7.1 returns false, and any other Epic, such as 6 or 9, returns false.
            return version.Epic == 8 || (version.Epic == 7 && version.Major >= 2);
        }

        /// <summary>
        /// This determines whether a specified ONTAP version supports being provided configuration
        /// advice for reviewing existing systems.  Hard OS rev limits on c-mode feature support is located
        /// in this method within this file (synergy\SynCmn\CommonMath\CommonMath\OntapVersionSupportCoverageLimiter.cs)
        /// </summary>
        /// <param name="version">The ONTAP version to check for support</param>
        /// <returns>True if supported; false otherwise.</returns>
        public static bool IsSupportedForAdjustingExistingSystems(this OntapVersion version)
        {
            // Looser than the new-system check: every Epic 7 or 8 version qualifies whatever its
            // Major. So 7.1 is accepted here although it is rejected for new systems.
            return version.Epic == 7 || version.Epic == 8;
        }
    }
    /// <summary>
    /// This class contains logic for determining various aspects of capability
    /// of a platform model/OS combination.
    /// </summary>
    public class StorageSystemCompatibilityInformation
    {
        /// <summary>
        /// This is our interface to the data landscape.  It's static as we presume to be able
        /// to serve many lookups based on the data we have incorporated once.  Since we are read-only
        /// on our interaction with the data, nobody else should change it either.
        /// </summary>
        static readonly DM data = LazyDataManagerLoader.DataManager;

        /// <summary>
        /// Contains descriptive information about the drive models supported on the given storage system
        /// </summary>
        readonly HashSet<DriveRow> supportedDrives;

        /// <summary>
        /// Contains descriptive information about the internal shelves supported on the given storage system
        /// </summary>
        readonly ShelfRow embeddedShelf;

        /// <summary>
        /// Contains detailed information about the external shelves supported on the given storage system
        /// </summary>
        readonly HashSet<ShelfRow> supportedExternalShelves;

        /// <summary>
        /// Contains detailed information about the supported configurations on this platform/OS combination
        /// </summary>
        readonly ILookup<ShelfRow, DriveRow> supportedDrivesByShelf;

        /// <summary>
        /// Given a platform model and OS revision, provides drive, shelf, and platform consistency information.
        /// </summary>
        /// <param name="systemModel">The model name (e.g., FAS3240).  (Corresponds to BoundPlatformOSRow.PlatformModelRow.Name).</param>
        /// <param name="ontapVersion">The ontap version of interest (e.g, "8.1.1RC1")  (Corresponds to BoundPlatformOSRow.OntapVersion)</param>
        public StorageSystemCompatibilityInformation(string systemModel, string ontapVersion)
            : this(FindBoundPlatform(systemModel, ontapVersion))
        {
        }

        /// <summary>
        /// Given a platform/OS tie, provides drive, shelf, and platform consistency information.
        /// </summary>
        /// <param name="boundPlatform">The platform/OS tie of interest</param>
        public StorageSystemCompatibilityInformation(BoundPlatformOSRow boundPlatform)
        {
            this.BoundPlatform = boundPlatform;

            // These are the drives the platform/OS binding allows regardless of shelf; the lookup
            // below uses them to filter each shelf's drives.
            this.supportedDrives =
                new HashSet<DriveRow>
                (
                    from BoundPlatformOSDriveRow binding in boundPlatform.GetBoundPlatformOSDriveRows() select binding.DriveRow
                );

            var embeddedBindings = boundPlatform.GetEmbeddedDriveShelfBindings();

            // Distinct collapses repeated bindings to the same shelf. SingleOrDefault then gives
            // null when the platform has no embedded shelf, and throws InvalidOperationException
            // if the bindings name two different shelves.
            this.embeddedShelf = (from binding in embeddedBindings select binding.ShelfRow).Distinct().SingleOrDefault();

            var allSupportedShelves =
                from BoundPlatformOSShelfRow binding in boundPlatform.GetBoundPlatformOSShelfRows() select binding.ShelfRow;

            // Removes the embedded shelf from the platform's shelf bindings so it is never also
            // reported as external, and drops duplicates. This set is narrowed again once the
            // lookup exists.
            this.supportedExternalShelves = (allSupportedShelves.Where((shelf) => !(shelf == embeddedShelf))).Distinct().ToHashSet();

            // Reads SupportedEmbeddedShelf, so this must come after embeddedShelf is assigned. A
            // null embedded shelf is filtered out so the lookup never gets a null key.
            var relevantShelves =
            (
                new List<ShelfRow> {SupportedEmbeddedShelf}.Where((shelf) => !(shelf == null))
            ).Concat(supportedExternalShelves).ToHashSet();

            // For each relevant shelf, keeps only the drives that are bound to that shelf and also
            // allowed by the platform binding. A shelf with no such drive adds no pairs, so it has
            // no grouping in the lookup, and indexing the lookup with it gives an empty sequence.
            this.supportedDrivesByShelf =
                (
                    from ShelfRow shelf in relevantShelves
                    from drive in (from b in shelf.GetBoundShelfDriveRows() select b.DriveRow).Intersect(supportedDrives)
                    select new {Shelf = shelf, Drive = drive}
                ).ToLookup((info) => info.Shelf, (info) => info.Drive);

            // Drops external shelves left without any supported drive, using the lookup's
            // Contains, which is true only for keys that have at least one element. The embedded
            // shelf is not filtered this way.
            this.supportedExternalShelves = supportedExternalShelves.Where((s) => supportedDrivesByShelf.Contains(s)).ToHashSet();

            return;
        }

        /// <summary>
        /// Finds a <see cref="BoundPlatformOSRow"/> given a systemModel and ontapVersion.  For ontapVersion, can be
        /// either the "dotted" value of the bound platform.
        /// </summary>
        /// <param name="systemModel">The <see cref="BoundPlatformOSRow.PlatformModelRow.Name"/> of the bound platform{OS to select</param>
        /// <param name="ontapVersion">A string form of either <see cref="BoundPlatformOSRow.OntapVersion" />or <see cref="BoundPlatformOSRow.SortableReleaseNumber" /></param>
        static BoundPlatformOSRow FindBoundPlatform(string systemModel, string ontapVersion)
        {
            // Static because it runs in the constructor chain, before the instance exists. The
            // model is looked up by name, then the binding by the version string.
            return data.PlatformModel[systemModel].VersionedSelves[ontapVersion];
        }

        /// <summary>
        /// Gets the <see cref="BoundPlatformOSRow">platform/OS</see> entry to which this instance pertains.
        /// </summary>
        public BoundPlatformOSRow BoundPlatform { get; private set; }

        /// <summary>
        /// Gets the shelf internal to the head on the given platform, if one exists.
        /// </summary>
        public ShelfRow SupportedEmbeddedShelf { get { return this.embeddedShelf; } }

        /// <summary>
        /// Gets the shelves supported outside the head on the given platform, or an empty list if none are supported.
        /// </summary>
        public IEnumerable<ShelfRow> SupportedExternalShelves { get { return this.supportedExternalShelves.AsEnumerable(); } }

        /// <summary>
        /// Gets a enumerable lookup table where the <c>ILookup</c> key value is a <see cref="ShelfRow"/> and the values are
        /// indicative of the drives supported in that shelf.
        /// </summary>
        public ILookup<ShelfRow, DriveRow> SupportedDrivesByShelf { get { return this.supportedDrivesByShelf; } }
    }


}
