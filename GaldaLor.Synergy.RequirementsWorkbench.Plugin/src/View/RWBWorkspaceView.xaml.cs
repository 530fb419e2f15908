/*
 * Code-behind for the workbench's main view: the requirement list beside the details of the
 * selected requirement (or the welcome view), under the export and print buttons.
 */
using System.Windows.Controls;

namespace GaldaLor.Synergy.RequirementsWorkbench.Plugin.View
{
    /// <summary>
    /// Interaction logic for RWBWorkspaceView.xaml
    /// </summary>
    public partial class RWBWorkspaceView : UserControl
    {
        public RWBWorkspaceView()
        {
            InitializeComponent();
        }
    }
}
