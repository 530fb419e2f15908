/*
 * Estimates rack units for one vendor's results in a year. Each summarized shelf group adds its
 * external and internal shelf counts times the units for that shelf type. Each storage system
 * model adds its platform's rack units times its total count. GetCalculatedRackSpaceRequirement is
 * the only public entry and returns the sum.
 */
using System.Linq;
using GaldaLor.Synergy.Data;
using static GaldaLor.Synergy.Data.DM;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic.Reports.Specific
{
    public class RackSpace
    {
        public RackSpace(ResultsForYearForVendor results)
        {
            this.resultForYearForVendor = results;
        }

        public decimal GetCalculatedRackSpaceRequirement()
        {
            return CalculateRackSpaceRequirement(this.resultForYearForVendor);
        }

        decimal CalculateRackSpaceRequirement(ResultsForYearForVendor results)
        {
            // Shelf groups carry their own shelf counts, while storage systems are multiplied by
            // TotalCount in the next query.
            decimal shelfRackSpaceRequirements = (from shelfInfo in results.SummarizeShelfInformation()
                                                  select CalculateRackSpaceRequiredPerShelf(shelfInfo, results)).Sum();

            decimal storageSystemRackSpaceRequirements = (from sysInfo in results.SummarizeStorageSystemInformation()
                                                          select CalculateRackSpaceRequiredPerStorageSystem(sysInfo) * sysInfo.TotalCount).Sum();

            return shelfRackSpaceRequirements + storageSystemRackSpaceRequirements;
        }


        decimal CalculateRackSpaceRequiredPerShelf(DriveAndShelfInformation shelfInfo, ResultsForYearForVendor results)
        {
            // Example: 3 external DSA shelves with 24 disks and 1 internal shelf with 12 disks
            // give 3 × 2 + 1 × 2 = 8 units.
            decimal externalRU = shelfInfo.ShelfInformation.ExternalShelfCount * GetShelfRUByDriveSlotCount(shelfInfo.ShelfType, shelfInfo.ShelfInformation.ExternalDiskCount);
            decimal internalRU = shelfInfo.ShelfInformation.InternalShelfCount * GetShelfRUByDriveSlotCount(shelfInfo.ShelfType, shelfInfo.ShelfInformation.InternalDiskCount);
            return externalRU + internalRU;
        }

        static decimal GetShelfRUByDriveSlotCount(ShelfClass shelf, int driveSlotCount)
        {
            // The disk count is used as the shelf's slot count, and only 24-slot shelves depend on
            // the shelf class. Any count not listed throws NotImplementedException, which stops
            // the whole calculation.
            switch (driveSlotCount)
            {
                case 0: return 0;
                case 12: return 2;
                case 14: return 3;
                case 20: return 4;
                case 24: return shelf.Equals(ShelfClass.DSA) ? 2 : 4;
                default: throw new System.NotImplementedException(string.Format("Unknown shelf slot count {0} for RU computation.", driveSlotCount));
            }
        }

        decimal CalculateRackSpaceRequiredPerStorageSystem(StorageSystemInformation sysInfo)
        {
            // A Tag that is not a BoundPlatformOSRow makes the as-cast null, and the next member
            // access then throws NullReferenceException. Models with no rack units, or embedded
            // ones, add nothing.
            var platform = (sysInfo.Tag as BoundPlatformOSRow).PlatformModelRow;
            if (platform.IsRackUnitsNull() || platform.IsEmbedded()) return 0;
            return (decimal)platform.RackUnits;
        }

        ResultsForYearForVendor resultForYearForVendor;
    }
}
