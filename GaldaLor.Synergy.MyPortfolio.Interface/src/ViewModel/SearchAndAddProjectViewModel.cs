/*
 * Provides an empty view model for the search-and-add-project view; the AutoNotifyPropertyChanged
 * aspect marks the class for property-change notification.
 */
using GaldaLor.Synergy.Core.ViewModelSupport;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Core.Interfaces;

namespace GaldaLor.Synergy.MyPortfolio.Interface.ViewModel
{
    /// <summary>
    /// ViewModel class for the Search and Add Project View
    /// </summary>
    [AutoNotifyPropertyChanged]
    public class SearchAndAddProjectViewModel
    {
        public SearchAndAddProjectViewModel()
        {
        }
    }
}
