/*
 * Code-behind for the customer phone view, which only builds its XAML-defined layout with no extra
 * logic.
 */
using System.Windows.Controls;

namespace GaldaLor.Synergy.MyPortfolio.Interface.View
{
    /// <summary>
    /// Interaction logic for CustomerPhoneView.xaml
    /// </summary>
    public partial class CustomerPhoneView : UserControl
    {
        public CustomerPhoneView()
        {
            InitializeComponent();
        }
    }
}
