/*
 * Code-behind for the scenario summary view, which only loads its XAML layout and adds no
 * behaviour of its own.
 */
using System.Windows.Controls;

namespace GaldaLor.Synergy.MyPortfolio.Interface.View
{
    /// <summary>
    /// Interaction logic for ScenarioSummaryView.xaml
    /// </summary>
    public partial class ScenarioSummaryView : UserControl
    {
        public ScenarioSummaryView()
        {
            InitializeComponent();
        }
    }
}
