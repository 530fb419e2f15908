/*
 * Has the same consumption, headroom and performance parts as ModelAndHeadRoomInformation, but
 * carries the required storage pool size instead of model details.
 */
namespace GaldaLor.Synergy.QuickPlatformSelector.ViewModel
{
    using GaldaLor.Synergy.CommonMath.Units;

    public class ResultsWeNeedToPresent
    {
        public TiB StoragePoolRequirement { get; set; }
        public DriveConsumptionInformation Consumption { get; set; }
        public HeadRoomInfomation HeadRoom { get; set; }
        public RoughPerformanceInformation RoughPerformanceInformation { get; set; }
    }
}
