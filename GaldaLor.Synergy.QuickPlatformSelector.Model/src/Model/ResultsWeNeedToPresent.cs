/*
 * Gathers the figures shown for one result: the total, NAS and SAN pool sizes in TiB, together
 * with the drive summary, consumption, headroom, rough performance and aggregate creation details.
 * It has the same per-system parts as ModelAndHeadRoomInformation but no model record, and it adds
 * the pool split.
 */
namespace GaldaLor.Synergy.QuickPlatformSelector.Model
{
    using GaldaLor.Synergy.CommonMath;
    using GaldaLor.Synergy.CommonMath.RAID;
    using GaldaLor.Synergy.CommonMath.Units;

    public class ResultsWeNeedToPresent
    {
        public TiB StoragePoolRequirement { get; set; }
        public TiB NASPoolRequirement { get; set; }
        public TiB SANPoolRequirement { get; set; }
        public DriveSummary DriveSummaryInformation { get; set; }
        public DriveConsumptionInformation Consumption { get; set; }
        public HeadRoomInfomation HeadRoom { get; set; }
        public RoughPerformanceInformation RoughPerformanceInformation { get; set; }
        public StorageSystemAggregateCreationInformation CreationInformation { get; set; }
    }
}
