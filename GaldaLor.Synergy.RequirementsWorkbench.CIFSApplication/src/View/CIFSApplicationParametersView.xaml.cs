/*
 * Code-behind for the parameters user control; all layout and bindings come from XAML, which the
 * constructor loads through InitializeComponent.
 */
using System.Windows.Controls;

namespace GaldaLor.Synergy.RequirementsWorkbench.CIFSApplication.View
{
    /// <summary>
    /// Interaction logic for CIFSApplicationParametersView.xaml
    /// </summary>
    public partial class CIFSApplicationParametersView : UserControl
    {
        public CIFSApplicationParametersView()
        {
            this.InitializeComponent();
        }
    }
}
