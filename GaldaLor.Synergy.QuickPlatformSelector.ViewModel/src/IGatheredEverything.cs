namespace GaldaLor.Synergy.QuickPlatformSelector.ViewModel
{
    using System.ComponentModel;
    using Model;

    /// <summary>
    /// Used to expose the qualifying heads and aggregate storage pool capacity for the currently
    /// selected drives, models, shelves, de-duplication level, and snapshot reserve percentage.
    /// </summary>
    public interface IGatheredEverything : INotifyPropertyChanged
    {
        /// <summary>
        /// Gets an instance of UserInputsAndSelectionsWeNeedToSave.
        /// </summary>
        UserInputsAndSelectionsWeNeedToSave Inputs { get; }

        /// <summary>
        /// Gets an instance of ResultsWeNeedToPresent.
        /// </summary>
        ResultsWeNeedToPresent Results { get; }
    }
}
