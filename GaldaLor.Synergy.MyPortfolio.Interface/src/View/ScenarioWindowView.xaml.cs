/*
 * Code-behind for a view whose grid holds a ribbon bar in row 0 and an empty second row named for
 * the workspace.
 */
using System.Windows.Controls;

namespace GaldaLor.Synergy.MyPortfolio.Interface.View
{
    /// <summary>
    ///     Interaction logic for ScenarioWindowView.xaml
    /// </summary>
    public partial class ScenarioWindowView : UserControl
    {
        public ScenarioWindowView()
        {
            InitializeComponent();
        }
    }
}
