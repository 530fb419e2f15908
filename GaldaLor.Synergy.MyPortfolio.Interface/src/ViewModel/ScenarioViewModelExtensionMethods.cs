/*
 * Copies the editable text of one scenario view model onto another, so an existing instance can
 * take edited values without being replaced.
 */
namespace GaldaLor.Synergy.MyPortfolio.Interface.ViewModel
{
    using System.Windows;
    using GaldaLor.Synergy.Core.Interfaces;
    using System.Windows.Controls;
    using GaldaLor.Synergy.Core.Aspects;
    
    public static class ScenarioViewModelExtensionMethods
    {
        public static void Update(this ScenarioViewModel oldScenario, ScenarioViewModel newScenario)
        {

            // Only Name and Summary are copied; newScenario is left unchanged.
            oldScenario.Name = newScenario.Name;
            oldScenario.Summary = newScenario.Summary;
            
        }
    }  
    
    
}
