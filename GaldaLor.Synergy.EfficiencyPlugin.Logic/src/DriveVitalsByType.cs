/*
 * Picks one representative drive per drive type from a bound platform model and records its speed
 * and capacities. SataHDD gets the largest drive of the slowest speed. FcHDD gets the largest
 * drive of the fastest speed, drawn from drives on a shelf of the given class unless that class is
 * None.
 */
using System.Collections.Generic;
using System.Linq;
using GaldaLor.Synergy.CommonMath;
using Decimal = System.Decimal;
using GiB = GaldaLor.Synergy.CommonMath.Units.GiB;
using KiB = GaldaLor.Synergy.CommonMath.Units.KiB;
using GaldaLor.Synergy.Data;
using static GaldaLor.Synergy.Data.DM;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
	public class DriveVitalsByType
	{
		readonly Dictionary<DriveType, DriveSummary> map;

		public DriveVitalsByType(BoundPlatformOSRow boundModel, ShelfClass shelf)
		{
			map = new Dictionary<DriveType, DriveSummary>();

			// Largest right-sized capacity comes first, so First on a speed filter returns the
			// biggest drive at that speed.
			var allDrives = boundModel.GetBoundPlatformOSDriveRows().Select(bposd=>bposd.DriveRow).OrderByDescending(d => d.RightSizedCapacity_KiB);
			// Distinct speeds, fastest first: First is the fastest, Last the slowest.
			var speedsFastestFirst = allDrives.Select(d=>d.DriveSpeed).Distinct().OrderByDescending(speed=>speed);

			DriveRow fcHddDrive;
			if (shelf != ShelfClass.None)
			{
				// A drive is on the shelf if any of its shelf rows has a name starting with the
				// shelf class's name.
				var shelfDrives = boundModel.GetBoundPlatformOSDriveRows().Where(d=>d.DriveRow.GetBoundShelfDriveRows().Where(s => s.ShelfName.StartsWith(shelf.ToString())).Count() > 0);
				var ssdDrives = shelfDrives.Select(bposd => bposd.DriveRow).OrderByDescending(d => d.RightSizedCapacity_KiB);
				var speedsFastest = ssdDrives.Select(d=>d.DriveSpeed).Distinct().OrderByDescending(speed=>speed);
				// First throws if no drive sits on such a shelf.
				fcHddDrive = ssdDrives.First(d => d.DriveSpeed.Equals(speedsFastest.First()));
			}
			else
			{
				fcHddDrive = allDrives.First(d=>d.DriveSpeed.Equals(speedsFastestFirst.First()));    
			}
			// The SATA pick always uses the full drive list, even when a shelf class is given.
			var sataHddDrive = allDrives.First(d => d.DriveSpeed.Equals(speedsFastestFirst.Last()));

			map[DriveType.SataHDD] = new DriveSummary(DriveType.SataHDD, sataHddDrive.DriveSpeed, sataHddDrive.MarketingCapacity_GB, (Decimal)(GiB)(KiB)sataHddDrive.RightSizedCapacity_KiB, (Decimal)(GiB)(KiB)(sataHddDrive.HighPhysCapacity_KiB));
			map[DriveType.FcHDD] = new DriveSummary(DriveType.FcHDD, fcHddDrive.DriveSpeed, fcHddDrive.MarketingCapacity_GB, (Decimal)(GiB)(KiB)fcHddDrive.RightSizedCapacity_KiB, (Decimal)(GiB)(KiB)(fcHddDrive.HighPhysCapacity_KiB));
		}

		public bool ContainsKey(DriveType type)
		{
			return map.ContainsKey(type);
		}

		public DriveSummary this[DriveType index]
		{
			get
			{
				// Only SataHDD and FcHDD are mapped; other types throw, so check with ContainsKey.
				return map[index];
			}
		}
	}
}
