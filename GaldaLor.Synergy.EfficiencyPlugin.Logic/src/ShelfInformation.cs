/*
 * Holds shelf counts and drives-per-shelf figures, alongside the coarse RAID and drive-speed
 * categories the report uses. TotalCount adds the external shelves to an internal shelf count that
 * is limited to zero or one.
 */
using System;
using static GaldaLor.Synergy.Data.DM;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
    public enum RoughRaidType
    {
        SingleParityRaid, MirrorsAndStripes, DoubleParityRaid, MirroredDoubleParityRaid
    }

    public enum RoughDriveSpeed
    {
        Slow, Fast
    }

    public class ShelfInformation
    {
        private int internalCount;

        public DriveVitalStatistics DriveVitalStatistics
        {
            get;
            set;
        }
        
        public int DrivesPerExternalShelf
        {
            get;
            set;
        }
        
        public int DrivesPerInternalShelf
        {
            get;
            set;
        }

        public int ExternalCount
        {
            get;
            set;
        }

        public int InternalCount
        {
            get { return internalCount; }

            // Values outside 0..1, such as 2 or -1, throw ArgumentException and leave the stored
            // count unchanged.
            set 
            {
                if(0 <= value && value <= 1)
                {
                    internalCount = value;
                    return;
                }

                throw new ArgumentException("InternalCount must be 0 or 1"); 
            }
        }

        public int TotalCount
        {
            // For example, 3 external shelves and 1 internal shelf give 4.
            get { return ExternalCount + InternalCount; }
        }
    }
}
