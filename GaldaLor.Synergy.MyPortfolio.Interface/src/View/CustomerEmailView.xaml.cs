/*
 * Code-behind for the customer email view, which only builds its XAML-defined layout with no extra
 * logic.
 */
using System.Windows.Controls;

namespace GaldaLor.Synergy.MyPortfolio.Interface.View
{
    /// <summary>
    /// Interaction logic for CustomerEmailView.xaml
    /// </summary>
    public partial class CustomerEmailView : UserControl
    {
        public CustomerEmailView()
        {
            InitializeComponent();
        }
    }
}
