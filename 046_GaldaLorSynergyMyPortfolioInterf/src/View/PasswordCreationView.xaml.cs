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
    }
}
