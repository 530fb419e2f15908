/*
 * Code-behind for the scenario-name entry view, which only loads its markup.
 */
namespace GaldaLor.Synergy.MyPortfolio.Interface
{
    using System.Windows.Controls;
    using System.Windows;

    /// <summary>
    /// Interaction logic for AddScenarioView.xaml
    /// </summary>
    public partial class AddScenarioView : UserControl
    {
        public AddScenarioView()
        {
            // Builds the label and text box declared in the markup.
            this.InitializeComponent();            
        }
    }
}
