/*
 * Holds the disks and whole raw terabytes left on a candidate once consumption is subtracted from
 * its limits.
 */
namespace GaldaLor.Synergy.QuickPlatformSelector.Model
{
    public class HeadRoomInfomation
    {
        public int RemainingDisks { get; set; }
        public int RemainingRawTB { get; set; }
    }
}
