/*
 * Code-behind for the environmental summary view, which only loads its XAML layout and holds no
 * logic.
 */
using System.Windows.Controls;

namespace GaldaLor.Synergy.MyPortfolio.Interface.View
{
    /// <summary>
    /// Interaction logic for EnvironmentalSummaryView.xaml
    /// </summary>
    public partial class EnvironmentalSummaryView : UserControl
    {
        public EnvironmentalSummaryView()
        {
            InitializeComponent();
        }
    }
}
