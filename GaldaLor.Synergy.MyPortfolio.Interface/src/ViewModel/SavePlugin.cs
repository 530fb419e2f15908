/*
 * Declares the save callback type, passed the scenario's guid string.
 */
namespace GaldaLor.Synergy.MyPortfolio.Interface.ViewModel
{
  public delegate void SavePlugin(string scenarioGuid);
}
