using GaldaLor.Synergy.MyPortfolio.Model;

namespace GaldaLor.Synergy.MyPortfolio.Interface.ViewModel
{
    using Core.Aspects;

    /// <summary>
    /// Represent the NewAndHelpView Control ViewModel
    /// </summary>
    [AutoNotifyPropertyChanged]
    public class NewsAndHelpViewModel
    {

    }
}
