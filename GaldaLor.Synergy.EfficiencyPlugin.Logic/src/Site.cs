/*
 * A site holds the storage pools for one SiteBasis, and each new pool is named after its drive
 * type and that basis.
 */
using System.Collections.Generic;
using System.Collections.ObjectModel;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
	public class Site
	{
		List<StoragePool> storagePools;

		public Site(SiteBasis basis)
		{
			Basis = basis;
			// Name starts as the basis's enum name but can be reassigned.
			Name = string.Format("{0}", basis);
			storagePools = new List<StoragePool>();
		}

		public string Name { get; set; }
		public SiteBasis Basis { get; private set; }
		/// <summary>
		/// Read-only view of the live list; pools are added only through AddNewStoragePool.
		/// </summary>
		public ReadOnlyCollection<StoragePool> StoragePools { get { return new ReadOnlyCollection<StoragePool>(storagePools); } }

		public StoragePool AddNewStoragePool(CommonMath.RAID.RaidType raidType, CommonMath.DriveType driveType)
		{
			var ret = new StoragePool(this, raidType, driveType);
			ret.Name = string.Format("{0} drives at {1}", GaldaLorModelBuilder.NameDriveType(driveType), Basis);
			storagePools.Add(ret);
			return ret;
		}

		public override string ToString()
		{
			return string.Format("{0}", Name);
		}
	}
}
