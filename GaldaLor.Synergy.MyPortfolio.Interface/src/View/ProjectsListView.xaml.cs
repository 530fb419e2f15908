/*
 * Code-behind for the projects list view, which only loads its XAML layout and holds no logic.
 */
using System.Windows.Controls;

namespace GaldaLor.Synergy.MyPortfolio.Interface.View
{
    /// <summary>
    /// Interaction logic for ProjectsListView.xaml
    /// </summary>
    public partial class ProjectsListView : UserControl
    {
        public ProjectsListView()
        {
            InitializeComponent();
        }
    }
}
