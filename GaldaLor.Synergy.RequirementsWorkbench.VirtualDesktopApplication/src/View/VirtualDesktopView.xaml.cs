/*
 * Code-behind for the editing screen; the constructor loads the XAML, whose bindings then read the
 * view model supplied as DataContext.
 */
using System.Windows.Controls;

namespace GaldaLor.Synergy.RequirementsWorkbench.VirtualDesktopApplication.View
{
    /// <summary>
    /// Interaction logic for VirtualDesktopView.xaml
    /// </summary>
    public partial class VirtualDesktopView : UserControl
    {
        public VirtualDesktopView()
        {
            InitializeComponent();
        }
    }
}
