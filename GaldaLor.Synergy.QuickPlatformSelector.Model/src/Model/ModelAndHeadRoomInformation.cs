/*
 * Bundles everything produced for one platform that fits the requested pool: model limits, the
 * drive summary used for sizing, consumption, headroom, a rough read estimate and aggregate
 * creation details, one instance per passing candidate.
 */
namespace GaldaLor.Synergy.QuickPlatformSelector.Model
{
    using GaldaLor.Synergy.CommonMath;

    using GaldaLor.Synergy.CommonMath.Units;

    using GaldaLor.Synergy.CommonMath.RAID;

    public class ModelAndHeadRoomInformation
    {
        public ModelInformation Model { get; set; }
        public DriveSummary DriveSummaryInformation { get; set; }
        public DriveConsumptionInformation Consumption { get; set; }
        public HeadRoomInfomation HeadRoom { get; set; }
        public RoughPerformanceInformation RoughPerformanceInformation { get; set; }
        public StorageSystemAggregateCreationInformation CreationInformation { get; set; }
    }
}
