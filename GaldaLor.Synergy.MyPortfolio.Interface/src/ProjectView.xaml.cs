/*
 * Loads the project view's XAML layout. This class sits in the Interface namespace, not in
 * Interface.View.
 */
using System.Windows.Controls;

namespace GaldaLor.Synergy.MyPortfolio.Interface
{
    /// <summary>
    /// Interaction logic for ProjectView.xaml
    /// </summary>
    public partial class ProjectView : UserControl
    {
        public ProjectView()
        {
            InitializeComponent();
        }
    }
}
