/*
 * Remaining drives and whole raw TB left on a platform after the sized configuration.
 */
namespace GaldaLor.Synergy.QuickPlatformSelector.ViewModel
{
    public class HeadRoomInfomation
    {
        public int RemainingDisks { get; set; }
        public int RemainingRawTB { get; set; }
    }
}
