/*
 * Groups one conforming platform's limits, consumption, headroom and read estimate, as returned by
 * the platform search.
 */
namespace GaldaLor.Synergy.QuickPlatformSelector.ViewModel
{
    public class ModelAndHeadRoomInformation
    {
        public ModelInformation Model { get; set; }
        public DriveConsumptionInformation Consumption { get; set; }
        public HeadRoomInfomation HeadRoom { get; set; }
        public RoughPerformanceInformation RoughPerformanceInformation { get; set; }
    }
}
