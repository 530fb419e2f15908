/*
 * Code-behind for the editor view; InitializeComponent loads the XAML, which binds the header
 * section and the per-workload parameter list to the DataContext set by its creator.
 */
namespace GaldaLor.Synergy.RequirementsWorkbench.CustomApplication.View
{
    using System.Windows.Controls;

    /// <summary>
    ///  Interaction logic for your custom requirement Application Type
    /// </summary>
    public partial class CustomApplicationView : UserControl
    {
        /// <summary>
        ///  Initializes a new instance of the <see cref="CustomApplicationView" /> class.
        /// </summary>
        public CustomApplicationView()
        {
            this.InitializeComponent();
        }
    }
}
