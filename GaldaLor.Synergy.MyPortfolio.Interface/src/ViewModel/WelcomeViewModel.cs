/*
 * Tracks whether the welcome screen is shown. It stays visible until a ShowProjectDetail message
 * carries a non-null payload, and a later null payload shows it again.
 */
using System.Windows;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.MyPortfolio.Interface.Utility;

namespace GaldaLor.Synergy.MyPortfolio.Interface.ViewModel
{
    [AutoNotifyPropertyChanged]
    public class WelcomeViewModel
    {
        public WelcomeViewModel()
        {
            Mediator.Instance.Register(x => ShowHideWelocomeView(x), ViewModelMessages.ShowProjectDetail);
            // Starts visible, because a null payload maps to Visible.
            ShowHideWelocomeView(null);
        }

        public Visibility IsWelcomeVisible { get; private set; }

        private void ShowHideWelocomeView(object param)
        {
            IsWelcomeVisible = param == null ? Visibility.Visible : Visibility.Hidden;
        }
    }
}
