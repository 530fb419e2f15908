/*
 * Code-behind of the workbench: the systems of the scenario, each with its platform, release, internal drives, shelves, aggregates, options and PCI cards, and the results of the whole scenario; it only loads its markup.
 */
using System.Windows.Controls;

namespace GaldaLor.Synergy.StorageWorkBench.View
{
    public partial class SWBWorkspaceView : UserControl
    {
        public SWBWorkspaceView()
        {
            InitializeComponent();
        }
    }
}
