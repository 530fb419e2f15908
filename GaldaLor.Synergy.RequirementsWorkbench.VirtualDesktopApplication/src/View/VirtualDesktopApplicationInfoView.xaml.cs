/*
 * Code-behind for the virtual desktop application info view; it only loads its markup.
 */
using System.Windows.Controls;

namespace GaldaLor.Synergy.RequirementsWorkbench.VirtualDesktopApplication.View
{
    /// <summary>
    /// Interaction logic for VirtualDesktopApplicationInfoView.xaml
    /// </summary>
    public partial class VirtualDesktopApplicationInfoView : UserControl
    {
        public VirtualDesktopApplicationInfoView()
        {
            this.InitializeComponent();
        }
    }
}
