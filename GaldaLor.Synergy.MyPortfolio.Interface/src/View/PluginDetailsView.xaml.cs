/*
 * Code-behind that only loads the XAML tool list; data and commands come from its DataContext.
 */
using System.Windows.Controls;

namespace GaldaLor.Synergy.MyPortfolio.Interface.View
{
    /// <summary>
    /// Interaction logic for PluginDetailsView.xaml
    /// </summary>
    public partial class PluginDetailsView : UserControl
    {
        public PluginDetailsView()
        {
            InitializeComponent();
        }
    }
}
