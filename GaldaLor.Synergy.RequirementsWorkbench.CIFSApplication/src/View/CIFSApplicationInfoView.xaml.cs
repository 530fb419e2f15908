/*
 * Code-behind for an info user control; its layout and bindings are defined in XAML, which the
 * constructor only loads.
 */
using System.Windows.Controls;

namespace GaldaLor.Synergy.RequirementsWorkbench.CIFSApplication.View
{
    /// <summary>
    /// Interaction logic for CIFSApplicationInfoView.xaml
    /// </summary>
    public partial class CIFSApplicationInfoView : UserControl
    {
        public CIFSApplicationInfoView()
        {
            this.InitializeComponent();
        }
    }
}
