/*
 * Groups the two summary view models for one scenario, building both from the same model at
 * construction. Neither can be replaced afterwards, so a changed scenario needs a new instance.
 */
using GaldaLor.Synergy.Core.ViewModelSupport;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Model.Things;

namespace GaldaLor.Synergy.MyPortfolio.Interface.ViewModel
{
    /// <summary>
    /// Defines the Summary ViewModel for the PliPortfolio Plugin.
    /// </summary>
    public class SummaryViewModel
    {
        /// <summary>
        /// Initializes a new instance of the SummaryViewModel class.
        /// </summary>
        public SummaryViewModel(ScenarioModel scenarioModel)
        {
            // Both children receive the same model reference; the scenario summary tolerates a
            // null or empty model by leaving its counts at zero.
            ScenarioSummaryViewModel = new ScenarioSummaryViewModel(scenarioModel);
            EnvironmentalSummaryViewModel = new EnvironmentalSummaryViewModel(scenarioModel);
        }

        /// <summary>
        /// Gets the Scenario SummaryViewModel.
        /// </summary>
        public ScenarioSummaryViewModel ScenarioSummaryViewModel { get; private set; }

        /// <summary>
        /// Gets the Environmental SummaryViewModel.
        /// </summary>
        public EnvironmentalSummaryViewModel EnvironmentalSummaryViewModel { get; private set; }
    }
}
