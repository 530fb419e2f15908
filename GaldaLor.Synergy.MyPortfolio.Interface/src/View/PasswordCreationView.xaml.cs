/*
 * Loads a control holding two password boxes: the new password and its confirmation.
 */
namespace GaldaLor.Synergy.MyPortfolio.Interface.View
{
    using System.Windows.Controls;

    public partial class PasswordCreationView : UserControl
    {
        public PasswordCreationView()
        {
            this.InitializeComponent();
        }

        // A password box can't be bound, so both texts are handed to the view model as they change.
        private void Password_PasswordChanged(object sender, System.Windows.RoutedEventArgs e)
        {
            var viewModel = (ViewModel.PasswordCreationViewModel)DataContext;
            viewModel.Password = Password.Password;
            viewModel.ConfirmPassword = ConfirmPassowrd.Password;
        }
    }
}
