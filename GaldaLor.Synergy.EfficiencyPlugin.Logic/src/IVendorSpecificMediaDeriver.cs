/*
 * Exposes one media requirement calculator for each site role.
 */
namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
	using System.Collections.Generic;
	using GaldaLor.Synergy.EfficiencyPlugin.Logic.Localization;

	public interface IVendorSpecificMediaDeriver
	{
		Dictionary<SiteBasis, SiteMediaRequirementCalculatorForGenericWorkloads> SiteMediaRequirementCalculators { get; }
	}
}
