/*
 * Loads a control holding a single password box for entering a password.
 */
namespace GaldaLor.Synergy.MyPortfolio.Interface.View
{
    using System.Windows.Controls;

    public partial class PasswordConfirmationView : UserControl
    {
        public PasswordConfirmationView()
        {
            this.InitializeComponent();
        }

        // A password box can't be bound, so its text is handed to the view model as it changes.
        private void Password_PasswordChanged(object sender, System.Windows.RoutedEventArgs e)
        {
            ((ViewModel.PasswordConfirmationViewModel)DataContext).Password = Password.Password;
        }
    }
}
