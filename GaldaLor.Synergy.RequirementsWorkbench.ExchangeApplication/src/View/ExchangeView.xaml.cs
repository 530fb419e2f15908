/*
 * Code-behind for the Exchange editing control; the constructor loads the markup that binds the
 * info view and the parameter list.
 */
using System.Windows.Controls;

namespace GaldaLor.Synergy.RequirementsWorkbench.ExchangeApplication.View
{
    /// <summary>
    /// Interaction logic for ExchangeView.xaml
    /// </summary>
    public partial class ExchangeView : UserControl
    {
        public ExchangeView()
        {
            InitializeComponent();
        }
    }
}
