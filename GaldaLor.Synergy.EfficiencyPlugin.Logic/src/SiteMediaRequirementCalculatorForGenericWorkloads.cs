/*
 * Turns one generic atomic workload into the media it requires.
 */
namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
	public delegate DerivedMediaRequirement SiteMediaRequirementCalculatorForGenericWorkloads(IGenericAtomicWorkload atomicWorkload);
}
