/*
 * Holds the drives of one DriveSpec that are still unclaimed, and lets callers take or remove
 * drives from that set. The combined drive summary is computed lazily and cached, and any removal
 * clears the cache so it is rebuilt on the next request.
 */
using System;
using System.Linq;
using System.Collections.Generic;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.CommonMath.Units;
using System.Diagnostics.Contracts;

namespace GaldaLor.Synergy.Model.Building
{
	public class MatchedDriveGroup : IEnumerable<Drive>
	{
		public MatchedDriveGroup(Controller controller, IGrouping<DriveSpec, Drive> driveGroup) : this(controller, driveGroup.Key, driveGroup)
		{
		}

		public MatchedDriveGroup(Controller controller, DriveSpec driveSpec, IEnumerable<Drive> drives)
		{
			Contract.ForAll(drives, (drive => !(drive == null)));
			Controller = controller;
			// The HashSet collapses duplicate drives, so Count can be smaller than the input
			// sequence.
			remainingDrives = new HashSet<Drive>(drives);
			DriveSpec = driveSpec;
			driveSummary = null;
		}

		public Controller Controller { get; private set; }
		public DriveSpec DriveSpec { get; private set; }

		public int Count
		{
			get
			{
				return remainingDrives.Count;
			}
		}

		/// <summary>
		/// HashSet order is not defined, so any remaining drive may be returned. On an empty group,
		/// First throws InvalidOperationException.
		/// </summary>
		public Drive Pop()
		{
			Drive drive = remainingDrives.First();
			remainingDrives.Remove(drive);
			driveSummary = null;
			return drive;
		}

		public void RemoveIfPresent(Drive drive)
		{
			if(remainingDrives.Contains(drive))
			{
				remainingDrives.Remove(drive);
				driveSummary = null;
			}
		}

		public DriveSummary GetOverallDriveSummary()
		{
			if(driveSummary == null)
			{
				driveSummary = DetermineOverallDriveSummary();
			}

			return driveSummary;
		}

		/// <summary>
		/// Every distinct drive summary must agree on type, speed, right-sized capacity and
		/// marketing capacity. Otherwise Single throws, and it also throws on an empty group. Only
		/// the high physical capacity may differ, and the largest one is used.
		/// </summary>
		private DriveSummary DetermineOverallDriveSummary()
		{
			List<DriveSummary> summaries =
				this
					.Select(drive => drive.CapacitySummary)
					.Distinct()
					.ToList();

			IEnumerable<DriveType> types =
				summaries
					.Select(ds => ds.DriveType)
					.Distinct();
			IEnumerable<decimal> rpms =
				summaries
					.Select(ds => ds.RotationalSpeed_kRPM)
					.Distinct();

			IEnumerable<GiB> rightSizedCaps =
				summaries
					.Select(ds => ds.RightSizedCapacity)
					.Distinct();

			IEnumerable<GB> rawMarketingCaps =
				summaries
					.Select(ds => ds.RawMarketingCapacity)
					.Distinct();

			IEnumerable<GiB> highPhysCaps =
				summaries
					.Select(ds => ds.HighPhysCapacity);

			DriveType type = types.Single();
			decimal rpm = rpms.Single();
			GB rawMarketingCap = rawMarketingCaps.Single();
			GiB rightSize = rightSizedCaps.Single();
			GiB highPhys = highPhysCaps.Max();

			return new DriveSummary(type, rpm, rawMarketingCap, rightSize, highPhys);
		}

		private readonly HashSet<Drive> remainingDrives;
		private DriveSummary driveSummary;

		public IEnumerator<Drive> GetEnumerator()
		{
			return remainingDrives.GetEnumerator();
		}

		System.Collections.IEnumerator System.Collections.IEnumerable.GetEnumerator()
		{
			return ((System.Collections.IEnumerable)remainingDrives).GetEnumerator();
		}
	}
}
