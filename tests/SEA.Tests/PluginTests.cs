/*
 * Builds a portable model by hand with one aggregate and one volume row.
 * StorageSystem.CreateVolumes then turns the volume table into volumes. The test checks the single
 * resulting volume's used and data sizes and its snapshot age.
 */
using System.Linq;
using GaldaLor.Synergy.Model.Portability;
using GaldaLor.Synergy.SEA.Model;
using GaldaLor.Synergy.SEA.Plugin;
using Xunit;

namespace SEA.Tests
{
    /// <summary>The plug-in's model work flow on a volume row made by hand.</summary>
    public class PluginTests
    {
        [Fact]
        public void Snapshots_beyond_their_reserve_leave_the_data_used_whole_and_a_29_February_snapshot_is_dated()
        {
            var model = new PortableModel();
            var aggregate = model.Aggregate.NewAggregateRow();
            aggregate.Name = "aggr0";
            model.Aggregate.AddAggregateRow(aggregate);
            var row = model.Volume.NewVolumeRow();
            row.Name = "vol1";
            row.HasClone = false;
            // The volume points at an aggregate row that is already added to the model's aggregate
            // table.
            row.AggregateRow = aggregate;
            // 30 KB of snapshots in a 20 KB reserve: 120 KB used, of them 100 KB data.
            row.VolumeConsumptionInformation = new ConsumptionInformation { UsedByData = 100, UsedBySnapshots = 30, SizeOfSnapshotReserve = 20 };
            row.ImportedSnapShotsDetails = new[] { new SnapShotInfo { Month = "Feb", Day = 29, Name = "nightly.0" } };
            model.Volume.AddVolumeRow(row);

            var system = new StorageSystem();
            system.CreateVolumes(model.Volume);

            var volume = system.Volumes.Single();
            Assert.Equal(new[] { 120d, 100d }, new[] { volume.UsedInKB, volume.DataUsedInKB });
            // Only the range is checked, because the snapshot date has a month and a day but no
            // year.
            Assert.InRange(volume.SnapDays, 1, 366);
        }
    }
}
