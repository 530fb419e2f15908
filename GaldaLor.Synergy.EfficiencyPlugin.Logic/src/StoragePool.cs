/*
 * A pool of one drive and RAID type at a site, holding the requirements placed in it and totalling
 * their sizes.
 */
using GaldaLor.Synergy.CommonMath;
using RAID = GaldaLor.Synergy.CommonMath.RAID;
using System.Collections.Generic;
using System.Collections.ObjectModel;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
	public class StoragePool
	{
		List<DerivedMediaRequirement> derivedMediaRequirements;

		public StoragePool(Site site, RAID.RaidType raidType,DriveType driveType)
		{
			Site = site;
			RaidType = raidType;
			DriveType = driveType;
			Name = "Storage Pool";
			derivedMediaRequirements = new List<DerivedMediaRequirement>();
		}

		public string Name { get; set; }
		public RAID.RaidType RaidType{ get; private set; }
		public DriveType DriveType { get; private set; }
		public Site Site{ get; private set; }
		public ReadOnlyCollection<DerivedMediaRequirement> DerivedMediaRequirements { get { return new ReadOnlyCollection<DerivedMediaRequirement>(derivedMediaRequirements); } }

		public void Add(DerivedMediaRequirement mediaRequirement)
		{
			// No duplicate check and no drive or RAID type check is made here; the allocator
			// matches pools before adding.
			derivedMediaRequirements.Add(mediaRequirement);
		}

		public override string ToString()
		{
			// {4} is the total, shown with one decimal and thousands separators, for example
			// 1,234.5GiB.
			return string.Format("{0} ({4:#,##0.0}GiB) at {1} ({2}, {3})", Name, Site, DriveType, RaidType, CalculateTotalMediaRequirement_GiB());
		}

		public decimal CalculateTotalMediaRequirement_GiB()
		{
			var sum = 0M;
			foreach (var derivedMediaRequirement in derivedMediaRequirements)
			{
				// Each size goes through MediaRequirementSize_GiB's explicit decimal conversion;
				// an empty pool totals 0.
				sum += (decimal)derivedMediaRequirement.Size_GiB;
			}
			return sum;
		}
	}
}
