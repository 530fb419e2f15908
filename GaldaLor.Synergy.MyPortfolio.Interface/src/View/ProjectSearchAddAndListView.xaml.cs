/*
 * Code-behind that only loads the XAML layout of the project search, add and list view.
 */
using System.Windows.Controls;

namespace GaldaLor.Synergy.MyPortfolio.Interface.View
{
    public partial class ProjectSearchAddAndListView : UserControl
    {
        public ProjectSearchAddAndListView()
        {
            InitializeComponent();
        }
    }
}
