/*
 * Code-behind for the project summary view, which only loads its XAML layout and holds no logic.
 */
using System.Windows.Controls;

namespace GaldaLor.Synergy.MyPortfolio.Interface.View
{
    /// <summary>
    /// Interaction logic for ProjectSummaryView.xaml
    /// </summary>
    public partial class ProjectSummaryView : UserControl
    {
        public ProjectSummaryView()
        {
            InitializeComponent();
        }
    }
}
