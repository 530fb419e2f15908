/*
 * Pairs a shelf row with a drive row and a drive count, and builds a display label from the
 * drive's data. Two pairs count as the same when both rows are equal, whatever their counts, and
 * the hash is built from the same two rows.
 */
using static GaldaLor.Synergy.Data.DM;

namespace GaldaLor.Synergy.MyPortfolio.Model
{
    public class BoundedShelfDrive
    {
        public BoundedShelfDrive(ShelfRow shelf, DriveRow driveRow, int driveCount)
        {
            ShelfRow = shelf;
            DriveRow = driveRow;
            DriveCount = driveCount;
        }

        public ShelfRow ShelfRow { get; private set; }

        public DriveRow DriveRow { get; private set; }

        public int DriveCount { get; private set; }

        public string DisplayName
        {
            // With count 12, part number P1, capacity 600, type SAS and speed 15, the label is "12
            // (P1) 600GB SAS 15k"; F0 drops any decimals.
            get { return string.Format("{0} ({1}) {2:F0}GB {3} {4:F0}k", DriveCount, DriveRow.PartNumber, DriveRow.MarketingCapacity_GB, DriveRow.DriveType, DriveRow.DriveSpeed); }
        }

        public override bool Equals(object obj)
        {
            return null != obj && obj is BoundedShelfDrive && Equals((BoundedShelfDrive)obj);
        }

        public bool Equals(BoundedShelfDrive other)
        {
            return DriveRow.Equals(other.DriveRow) && ShelfRow.Equals(other.ShelfRow);
        }

        public override int GetHashCode()
        {
            return DriveRow.GetHashCode() ^ ShelfRow.GetHashCode();
        }
    }
}
