/*
 * Code-behind for the customer form. It only loads its XAML.
 */
using System.Windows;
using System.Windows.Controls;

namespace GaldaLor.Synergy.MyPortfolio.Interface.View
{
    public partial class AddCustomerView : UserControl
    {
        public AddCustomerView()
        {
            this.InitializeComponent();
        }
    }
}
