/*
 * Callback type that builds a single-system solution for one site using a model hint.
 */
namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
	public delegate GaldaLorSingleSystemSolutionDetails SingleSiteSolutionFactoryDelegate(Site singlePoolSite, GetsModelHint modelHinter);
}
