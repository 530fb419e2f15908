namespace GaldaLor.Synergy.QuickPlatformSelector.ViewModel
{
    using System.ComponentModel;
    using CommonMath;

    /// <summary>
    /// Used to expose hardware build options in the view model for the build options view.
    /// </summary>
    public interface IExposeTheHardwareBuildOptions : INotifyPropertyChanged
    {
        /// <summary>
        /// Gets an object of type SystemBuildOptions.
        /// </summary>
        SystemBuildOptions BuildOptions { get; }
    }
}
