/*
 * Code-behind that only loads markup holding a single Telerik RadRibbonBar, which the scenario
 * window places in its top row.
 */
using System.Windows.Controls;

namespace GaldaLor.Synergy.MyPortfolio.Interface.View
{
    /// <summary>
    ///   Interaction logic for ScenarioRibbonBarView.xaml
    /// </summary>
    public partial class ScenarioRibbonBarView : UserControl
    {
        public ScenarioRibbonBarView()
        {
            InitializeComponent();
        }
    }
}
