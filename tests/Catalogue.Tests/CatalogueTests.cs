/*
 * Reads the shared catalogue through LazyDataManagerLoader.DataManager and checks its lookups.
 * These cover platform releases and the drives and shelves bound to them, a second copy loaded by
 * ResourceLoader, unknown and clustered platform names, the drives of an embedded shelf, and card
 * initiator details. All tests share that one instance and only read it.
 */
using System.Linq;
using com.galdalor.pelnevan.synergy.dbapi20;
using GaldaLor.Synergy.Data;
using Xunit;
using static GaldaLor.Synergy.Data.DM;

namespace Catalogue.Tests
{
    public class CatalogueTests
    {
        [Fact]
        public void A_platform_its_releases_and_the_drives_and_shelves_bound_to_it()
        {
            // The name indexer throws DatabaseException for an unknown name.
            PlatformModelRow model = LazyDataManagerLoader.DataManager.PlatformModel["FAS3140HA"];

            Assert.Equal(new[] { "7.3.1", "8.1" }, model.GetBoundPlatformOSRows().Select(b => b.OperatingSystemReleaseRow.Version).OrderBy(v => v));
            // VersionedSelves is keyed by the release version string.
            BoundPlatformOSRow bound = model.VersionedSelves["8.1"];
            Assert.Contains("X291A", bound.GetBoundPlatformOSDriveRows().Select(d => d.DriveRow.PartNumber));
            Assert.Contains("DS4243", bound.GetBoundPlatformOSShelfRows().Select(s => s.ShelfRow.ShelfName));
            Assert.Equal(2, model.GetControllerCount());
        }

        [Fact]
        public void The_older_loader_reads_its_own_copy_of_the_same_catalogue()
        {
            DM dm = ResourceLoader.LoadDataManagerBasics();

            // The older loader gives a separate instance holding the same rows.
            Assert.NotSame(LazyDataManagerLoader.DataManager, dm);
            Assert.Equal(LazyDataManagerLoader.DataManager.BoundPlatformOS.Count, dm.BoundPlatformOS.Count);
            Assert.Equal("ONTAP", dm.OperatingSystemRelease.FindByFamilyAndVersion("ONTAP", "7.3.1").OperatingSystemFamilyRow.Name);
        }

        [Fact]
        public void An_unknown_platform_is_refused_by_name_and_not_found_by_model()
        {
            var models = LazyDataManagerLoader.DataManager.PlatformModel;

            Assert.Throws<DatabaseException>(() => models["FAS9999"]);
            // The Find method returns null where the indexer throws.
            Assert.Null(models.FindModelConsideringWhetherSystemIsClustered("FAS9999", false, false));
        }

        [Fact]
        public void A_clustered_system_finds_the_clustered_model()
        {
            var models = LazyDataManagerLoader.DataManager.PlatformModel;

            // With the clustered flag set, the HA variant of the same base name is returned;
            // without it, the plain model is returned.
            Assert.Equal("FAS3140HA", models.FindModelConsideringWhetherSystemIsClustered("FAS3140", true, false).Name);
            Assert.Equal("FAS3140", models.FindModelConsideringWhetherSystemIsClustered("FAS3140", false, false).Name);
        }

        [Fact]
        public void An_embedded_platform_takes_the_drives_of_its_own_shelf_that_are_bound_to_it()
        {
            BoundPlatformOSRow bound = LazyDataManagerLoader.DataManager.PlatformModel["FAS2040"].VersionedSelves["8.1"];

            Assert.Equal(new[] { "X291A", "X298A", "X302A" }, bound.GetEmbeddedDriveShelfBindings().Select(b => b.DriveRow.PartNumber).OrderBy(p => p));
            // A platform without an embedded shelf has no such bindings.
            Assert.Empty(LazyDataManagerLoader.DataManager.PlatformModel["FAS3140"].GetEmbeddedDriveShelfBindings());
        }

        [Fact]
        public void A_card_type_gives_its_initiator_ports_and_other_cards_none()
        {
            var cards = LazyDataManagerLoader.DataManager.SysConfigCard;

            InitiatorDetails sas = cards.Single(c => c.PartNumberMask == "X1001A").GetInitiatorDetails();
            Assert.Equal(ShelfConnectionType.SAS, sas.ShelfConnectionType);
            Assert.Equal(4, sas.PortCount);
            // A card type without initiator ports gives null rather than empty details.
            Assert.Null(cards.Single(c => c.PartNumberMask == "X1003A").GetInitiatorDetails());
        }
    }
}
