/*
 * Code-behind for the support panel; it only loads markup, and its data context is set by the
 * caller.
 */
using System.Windows.Controls;

namespace GaldaLor.Synergy.MyPortfolio.Interface.View
{
    /// <summary>
    ///   Interaction logic for SupportInformationView.xaml
    /// </summary>
    public partial class SupportInformationView : UserControl
    {
        public SupportInformationView()
        {
            InitializeComponent();
        }
    }
}
