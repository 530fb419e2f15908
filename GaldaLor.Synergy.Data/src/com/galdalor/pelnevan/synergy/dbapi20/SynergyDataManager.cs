/*
 * The catalogue lookups the add-hardware dialog makes, answered from the shared catalogue
 * (LazyDataManagerLoader.DataManager): vendors, operating system releases, and the platforms bound
 * to a release.
 */
#region Using Directives

using System.Linq;

using GaldaLor.Synergy.Data;

using static GaldaLor.Synergy.Data.DM;

#endregion

namespace com.galdalor.pelnevan.synergy.dbapi20
{
	public class SynergyDataManager
	{
		static readonly SynergyDataManager instance = new SynergyDataManager();

		public static SynergyDataManager getInstance
		{
			get { return instance; }
		}

		public VendorRow[] getVendor()
		{
			return LazyDataManagerLoader.DataManager.Vendor.ToArray();
		}

		public OperatingSystemReleaseRow[] getOS()
		{
			return LazyDataManagerLoader.DataManager.OperatingSystemRelease.ToArray();
		}

		/// <summary>
		/// The platform bindings of the release with that version ("8.1").
		/// </summary>
		public BoundPlatformOSRow[] getModelByOS(string version)
		{
			return LazyDataManagerLoader.DataManager.BoundPlatformOS.Where(b => b.Version == version).ToArray();
		}
	}
}
