namespace GaldaLor.Synergy.QuickPlatformSelector.ViewModel
{
    using System.ComponentModel;
    using Model;

    /// <summary>
    /// Used to expose disk, shelf, and operating system selections.
    /// </summary>
    public interface IExposeTheDiskShelfAndOperatingSystemSelections : INotifyPropertyChanged
    {
        /// <summary>
        /// Gets the selected operating system name, the selected shelf, and the selected drive.
        /// </summary>
        DiskShelfAndOperatingSystemSelections Selections { get; }
    }
}
