/*
 * Code-behind for the search and add project view, which only loads its XAML layout and adds no
 * logic.
 */
using System.Windows.Controls;

namespace GaldaLor.Synergy.MyPortfolio.Interface.View
{
    /// <summary>
    /// Interaction logic for SearchAndAddProjectView.xaml
    /// </summary>
    public partial class SearchAndAddProjectView : UserControl
    {
        public SearchAndAddProjectView()
        {
            InitializeComponent();
        }
    }
}
