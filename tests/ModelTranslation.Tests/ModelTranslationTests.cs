/*
 * Checks that a scenario built with the real builders survives translation to the portable model
 * and back. The copy is expected to keep the IO expansion module flag, platform binding,
 * controller, shelf and drive counts, aggregate names and sizes, and a volume with its LUN. Names
 * are compared as sorted lists because the translation may reorder collections.
 */
using System.Linq;
using GaldaLor.Synergy.Core.ModelSupport;
using GaldaLor.Synergy.Data;
using GaldaLor.Synergy.Model.Building;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.Model.Translation;
using Xunit;

namespace ModelTranslation.Tests
{
    public class ModelTranslationTests
    {
        [Fact]
        public void Scenario_survives_a_round_trip_through_the_portable_model()
        {
            // A two-controller system with two shelves of SAS drives, built as the tools build it.
            var dm = LazyDataManagerLoader.DataManager;
            var model = new ScenarioModel(new SimpleStorageForModels());
            StorageSystem system = new StorageSystemBuilder().CreateSystem(model, "FAS3140HA", "8.1")
                .WithExternalShelves(dm.Shelf.Single(s => s.ShelfName == "DS4243"), 2)
                .Containing(dm.Drive.Single(d => d.PartNumber == "X421A"));
            // Set so the round trip is shown to carry this flag as well.
            system.HasIOExpansionModule = true;
            new AggregateBuilder(system).FillWithAggregates(true);
            var controller = system.Controllers.First();
            var volume = new Volume { Name = "vol1", Controller = controller, Aggregate = controller.Aggregates.First() };
            // The LUN joins the model through its volume link, with a path and a size in bytes.
            new Lun { FullPath = "/vol/vol1/lun0", Size_Bytes = 1024, Volume = volume };

            // One translation out to the portable model and one back gives a second, separate
            // scenario model.
            var portable = model.TranslateToPortableModel();
            var copy = portable.TranslateToScenarioModel();

            var copied = copy.StorageSystems.Single();
            Assert.True(copied.HasIOExpansionModule);
            // The binding resolves to the same catalogue row instance, not a copy.
            Assert.Same(system.BoundPlatformIfKnown, copied.BoundPlatformIfKnown);
            Assert.Equal(system.Controllers.Select(c => c.Name).OrderBy(n => n), copied.Controllers.Select(c => c.Name).OrderBy(n => n));
            Assert.Equal(system.Shelves.Count, copied.Shelves.Count);
            Assert.Equal(system.AllDrives.Count, copied.AllDrives.Count);
            Assert.Equal(system.Controllers.SelectMany(c => c.Aggregates).Select(a => a.Name).OrderBy(n => n),
                         copied.Controllers.SelectMany(c => c.Aggregates).Select(a => a.Name).OrderBy(n => n));
            Assert.Equal(system.Controllers.SelectMany(c => c.Aggregates).Sum(a => a.Drives.Count),
                         copied.Controllers.SelectMany(c => c.Aggregates).Sum(a => a.Drives.Count));
            var copiedVolume = copied.Controllers.SelectMany(c => c.Volumes).Single();
            Assert.Equal("vol1", copiedVolume.Name);
            // The copied volume's aggregate is matched by name, since it is a different object.
            Assert.Equal(controller.Aggregates.First().Name, copiedVolume.Aggregate.Name);
            Assert.Equal("/vol/vol1/lun0", copiedVolume.Luns.Single().FullPath);
        }
    }
}
