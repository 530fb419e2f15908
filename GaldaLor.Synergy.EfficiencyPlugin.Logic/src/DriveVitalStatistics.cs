/*
 * Picks representative drives for a bound platform configuration and records their capacity and
 * speed figures. The constructor sorts the drives by right-sized capacity, largest first, then
 * takes the first drive at the fastest and at the slowest distinct speed. Each is stored as a
 * DriveVitalStatistics value keyed Fast or Slow and read back through the indexer.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using static GaldaLor.Synergy.Data.DM;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
    public class DriveVitalsBySpeed
    {
        private Dictionary<RoughDriveSpeed, DriveVitalStatistics> map;

        public DriveVitalsBySpeed(BoundPlatformOSRow boundModel)
        {
            map = new Dictionary<RoughDriveSpeed, DriveVitalStatistics>();

            // This query is deferred and runs again for each later First call; the descending
            // order makes First return the largest drive of a given speed.
            var drives = (from bposd in boundModel.GetBoundPlatformOSDriveRows()
                          let driveRow = bposd.DriveRow
                          orderby driveRow.RightSizedCapacity_KiB descending
                          select driveRow);
            var speedsFastestFirst = (from d in drives
                                      let speed = d.DriveSpeed
                                      select speed).Distinct().OrderByDescending(speed => speed);
            
            // With no drives, First throws InvalidOperationException; with one distinct speed,
            // both lookups return the same drive.
            var fasterDrive = drives.First(d => d.DriveSpeed.Equals(speedsFastestFirst.First()));
            var slowerDrive = drives.First(d => d.DriveSpeed.Equals(speedsFastestFirst.Last()));
            
            map[RoughDriveSpeed.Fast] = new DriveVitalStatistics(fasterDrive, RoughDriveSpeed.Fast);
            map[RoughDriveSpeed.Slow] = new DriveVitalStatistics(slowerDrive, RoughDriveSpeed.Slow);
        }

        /// <summary>
        /// After construction, both Fast and Slow keys are always present.
        /// </summary>
        public bool  ContainsKey(RoughDriveSpeed speed)
        {
 	        return map.ContainsKey(speed);
        }

        public DriveVitalStatistics this[RoughDriveSpeed index]
        {
            get { return map[index]; }
        }
    }

    public struct DriveVitalStatistics
    {
        public readonly decimal MarketingCapacity_GB;
        public readonly decimal YieldAfterAllPerDiskOverheads_GiB;
        public readonly decimal HighPhysCapacity_GiB;
        public readonly RoughDriveSpeed DriveSpeed;
        public readonly decimal RawDriveSpeed;

        public DriveVitalStatistics(DriveRow driveRow, RoughDriveSpeed classedDriveSpeed)
        {
            MarketingCapacity_GB                = driveRow.MarketingCapacity_GB;
            // Dividing by 1024 twice converts KiB to GiB, so 1,048,576 KiB becomes 1 GiB before
            // per-drive overheads are taken off.
            YieldAfterAllPerDiskOverheads_GiB   = AssortedHardwareCalculations.ApplyWaflPerDriveOverheads_GiB(
                                                                                    driveRow.RightSizedCapacity_KiB / 1024 / 1024);
            RawDriveSpeed                       = driveRow.DriveSpeed;
            DriveSpeed                          = classedDriveSpeed;
            HighPhysCapacity_GiB                = driveRow.HighPhysCapacity_KiB / 1024 / 1024;
        }
    }
}
