/*
 * Code-behind for the sign-in control: a user-name text box, a password box, the save-credentials
 * check box and the OK and Cancel buttons of its NowLoginViewModel. A password box does not bind,
 * so the password is copied into the view model as it is typed, and the one already in the view
 * model (a saved one that was refused) fills the box when the control loads.
 */
using System.Windows;
using System.Windows.Controls;
using System.Windows.Controls.Primitives;
using GaldaLor.Synergy.Common.ViewModel;

namespace GaldaLor.Synergy.Common.View
{
    /// <summary>
    /// Interaction logic for NowLoginView.xaml
    /// </summary>
    public partial class NowLoginView : UserControl
    {
        public NowLoginView()
        {
            InitializeComponent();
        }

        private void NowLoginView_Loaded(object sender, RoutedEventArgs e)
        {
            txtPassword.Password = ((NowLoginViewModel)DataContext).Password;
        }

        private void TxtPassword_PasswordChanged(object sender, RoutedEventArgs e)
        {
            ((NowLoginViewModel)DataContext).Password = txtPassword.Password;
        }
    }
}
