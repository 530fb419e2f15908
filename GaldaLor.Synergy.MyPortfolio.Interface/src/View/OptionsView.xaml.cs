/*
 * Code-behind for the options control: construction loads the markup, and the password box's
 * text goes to the view model.
 */
using System.Windows.Controls;

namespace GaldaLor.Synergy.MyPortfolio.Interface.View
{
    /// <summary>
    /// Interaction logic for OptionsView.xaml
    /// </summary>
    public partial class OptionsView : UserControl
    {
        public OptionsView()
        {
            this.InitializeComponent();
        }

        // A password box can't be bound, so its text is handed to the view model as it changes.
        private void Password_PasswordChanged(object sender, System.Windows.RoutedEventArgs e)
        {
            ((ViewModel.OptionsViewModel)DataContext).Password = Password.Password;
        }
    }
}
