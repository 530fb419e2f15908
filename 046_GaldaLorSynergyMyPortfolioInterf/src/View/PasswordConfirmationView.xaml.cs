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
    }
}
