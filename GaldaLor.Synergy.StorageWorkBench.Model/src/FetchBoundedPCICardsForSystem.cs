/*
 * Supplies lists of cards for a platform as new ObservableCollection objects. All three public
 * methods draw from one source: every row of the SysConfigCard table in the lazily loaded data
 * manager. The network card list keeps only the first ten rows; the disk adapter and other card
 * lists keep every row.
 */
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Linq;
using GaldaLor.Synergy.Model.Building;
using GaldaLor.Synergy.Data;
using static GaldaLor.Synergy.Data.DM;

namespace GaldaLor.Synergy.StorageWorkBench.Model
{
    public static class FetchBoundedPCICardsForSystem
    {
        /// <summary>
        /// Fetches the cards present in the Managing platform (Ex: FAS2240)
        /// </summary>
        /// <param name="boundPlatformOS">the OS of the platform</param>
        private static IEnumerable<SysConfigCardRow> FetchBoundedPCICards(BoundPlatformOSRow boundPlatformOS)
        {
                // Returns the table rows without filtering them, so all three callers start from
                // the same row set.
                return LazyDataManagerLoader.DataManager.SysConfigCard.AsEnumerable();
        }

        /// <summary>
        /// Fetches the network cards present in the Managing platform.
        /// </summary>
        public static ObservableCollection<SysConfigCardRow> FetchBoundedNetWorkCards(BoundPlatformOSRow boundPlatformOS)
        {
            // Takes the first ten rows in the table's enumeration order, or fewer if the table
            // holds fewer.
            return new ObservableCollection<SysConfigCardRow>
                (FetchBoundedPCICards(boundPlatformOS).Take(10));
        }

        /// <summary>
        /// Fetches the disk adapter card present in the Managing platform.
        /// </summary>
        /// <param name="boundPlatformOS">the OS of the platform</param>
        /// <returns>Disk Adapter mounted on the platform</returns>
        public static ObservableCollection<SysConfigCardRow> FetchBoundedDiskAdapters(BoundPlatformOSRow boundPlatformOS)
        {           
                // Each call copies the rows into a new collection, so changes to one returned
                // collection do not show in another.
                return new ObservableCollection<SysConfigCardRow>
                (FetchBoundedPCICards(boundPlatformOS));          
        }

        /// <summary>
        /// Fetches the non network and disk adapter cards present in the Managing platform.
        /// </summary> 
        /// <param name="boundPlatformOS">the OS of the platform</param> 
        public static ObservableCollection<SysConfigCardRow> FetchBoundedOtherCards(BoundPlatformOSRow boundPlatformOS)
        {
                // Returns the same rows as FetchBoundedDiskAdapters, in a separate collection.
                return new ObservableCollection<SysConfigCardRow>
                (FetchBoundedPCICards(boundPlatformOS));
        }
    }
}
