namespace GaldaLor.Synergy.QuickPlatformSelector.ViewModel
{
    using System.ComponentModel;
    using Model;

    /// <summary>
    /// Used to expose the currently selected platform and head room information to the View.
    /// Called by XAML at startup and after a platform selection is added or removed.
    /// The instance variable of SelectedPlatformsViewModel that acts as a singleton chain
    /// to the views should implement this interface.
    /// </summary>
    public interface IExposeTheSelectedModelAndHeadRoomInformation : INotifyPropertyChanged
    {
        /// <summary>
        /// Gets an object of class ModelAndHeadRoomInformation.
        /// </summary>
        ModelAndHeadRoomInformation Platform { get; }
    }
}
