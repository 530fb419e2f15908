/*
 * One workload's disk need at one site, plus the drive and RAID type its pool must have. Mirroring
 * moves a Production or Backup requirement to the matching recovery site, and slicing divides the
 * size. Both return new objects and leave the original unchanged.
 */
using GaldaLor.Synergy.CommonMath;
using RAID = GaldaLor.Synergy.CommonMath.RAID;
using System;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
	public class DerivedMediaRequirement
	{
		public DerivedMediaRequirement(IAtomicWorkload atomicWorkload, MediaRequirementSize_GiB size_GiB)
		{
			AtomicWorkload = atomicWorkload;
			// Site and expected types stay at their defaults until set.
			Size_GiB = size_GiB;
		}

		public SiteBasis SiteBasis { get; set; }
		public MediaRequirementSize_GiB Size_GiB { get; set; }
		public IAtomicWorkload AtomicWorkload { get; private set; }
		public DriveType ExpectedDriveType { get; set; }
		public RAID.RaidType ExpectedRaidType { get; set; }

		public static SiteBasis SiteBasisForMirror(SiteBasis initialSiteBasis)
		{
			switch (initialSiteBasis)
			{
				case SiteBasis.Backup:
					return SiteBasis.BackupRecovery;
				case SiteBasis.Production:
					return SiteBasis.ProductionRecovery;
				// Recovery sites have no mirror, so they and any other value throw.
				default:
					var msg = string.Format("Cannot determine mirror for site basis {0}", initialSiteBasis);
					throw new ArgumentOutOfRangeException("initialSiteBasis", msg);
			}
		}

		public override string ToString()
		{
			return string.Format("* {0}GB on {1} disks with {2} redundancy at site={3} for workload={4}", Size_GiB, ExpectedDriveType,ExpectedRaidType, SiteBasis, AtomicWorkload);
		}

		public DerivedMediaRequirement CloneForMirror(bool matchPerformance)
		{
			var ret = new DerivedMediaRequirement(AtomicWorkload, Size_GiB);
			ret.SiteBasis = SiteBasisForMirror(SiteBasis);
			// Without matchPerformance the mirror moves to SATA but keeps the RAID type, so the
			// mirror of an FC primary lands in a different pool.
			if (matchPerformance)
				ret.ExpectedDriveType = ExpectedDriveType;
			else
				ret.ExpectedDriveType = DriveType.SataHDD;
			ret.ExpectedRaidType = ExpectedRaidType;
			return ret;
		}

		public bool PoolMatchesMyExpectations(StoragePool pool)
		{
			// Site is not compared; the allocator has already chosen the site.
			return pool.DriveType == ExpectedDriveType && pool.RaidType == ExpectedRaidType;
		}

		/// <summary>
		/// Slices the current media requirement by a factor
		/// </summary>
		public DerivedMediaRequirement SlicedBy(int thisManyWays)
		{
			// For example, 300 GiB sliced 3 ways gives 100 GiB per slice; site and expectations
			// are copied.
			var subDivSize = Size_GiB / thisManyWays;
			var ret = new DerivedMediaRequirement(AtomicWorkload, subDivSize);
			ret.ExpectedDriveType = ExpectedDriveType;
			ret.ExpectedRaidType = ExpectedRaidType;
			ret.SiteBasis = SiteBasis;
			return ret;
		}
	}
}
