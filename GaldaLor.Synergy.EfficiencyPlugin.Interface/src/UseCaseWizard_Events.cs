/*
 * Declares the event delegate shapes used by the use case wizard and related screens, and an
 * interface for types that receive the shared efficiency engine through a settable property.
 */
using System.Windows.Forms;
using GaldaLor.Synergy.EfficiencyPlugin.Logic;
namespace GaldaLor.Synergy.EfficiencyPlugin.Interface
{
    /// <summary>
    ///  Delegate declarations
    /// </summary>
    public delegate void PageStatusChangedEventHandler(object sender, System.EventArgs e);
    public delegate void SaveToMyPortfolioEventHandler(object sender, System.EventArgs e);
    public delegate void StartWorkbenchEventHandler(object sender, System.EventArgs e);
    public delegate void ExportToFileEventHandler(object sender, System.EventArgs e);
    public delegate void StartWizardEventHandler(object sender, StartWizardEventArgs e);
    /// <summary>
    /// Carries the type selection event, which the wizard handles by advancing a page.
    /// </summary>
    public delegate void UseCaseTypeSelectionEventHandler(object sender, UseCaseTypeSelectionEventArgs args);

    /// <summary>
    /// Interface for classes that consume EfficiencyEngine.
    /// </summary>
    public interface IConsumesEfficiencyEngine
    {
        EfficiencyEngine EfficiencyEngine { get; set; }
    }
}
