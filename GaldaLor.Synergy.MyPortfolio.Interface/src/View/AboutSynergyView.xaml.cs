/*
 * Code-behind for the About view; it only loads its markup, and commands come from a view model.
 */
using GaldaLor.Synergy.MyPortfolio.Interface.ViewModel;
using System.Windows.Controls;
using GaldaLor.Synergy.Plugin;

namespace GaldaLor.Synergy.MyPortfolio.Interface.View
{
    public partial class AboutSynergyView : UserControl
    {
        public AboutSynergyView()
        {
            InitializeComponent();
        }
    }
}
