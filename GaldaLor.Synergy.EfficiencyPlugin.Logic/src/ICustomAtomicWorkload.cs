/*
 * Atomic workload that works out its own media requirement for a given vendor and site role, and
 * reports its property changes.
 */
namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
	using System.ComponentModel;
	using GaldaLor.Synergy.EfficiencyPlugin.Logic.Localization;

	public interface ICustomAtomicWorkload : IAtomicWorkload, INotifyPropertyChanged
	{
		DerivedMediaRequirement DeriveMediaRequirementForVendorForSite(IVendor vendor, SiteBasis site);
	}
}
