/*
 * Named vendor with one media requirement calculator for each site role.
 */
namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
    public interface IVendor
	{
		string Name { get; }	
		System.Collections.Generic.Dictionary<SiteBasis, SiteMediaRequirementCalculatorForGenericWorkloads> SiteMediaRequirementCalculators { get; }
	}
}
