/*
 * Code-behind for a WPF user control, whose constructor only loads the matching markup.
 */
namespace GaldaLor.Synergy.RequirementsWorkbench.DatabaseApplication.View
{
    using System.Windows.Controls;

    /// <summary>
    /// Interaction logic for DatabasePerformanceView.xaml
    /// </summary>
    public partial class DatabasePerformanceView : UserControl
    {
        /// <summary>
        /// Initializes a new instance of the DatabasePerformanceView class
        /// </summary>
        public DatabasePerformanceView()
        {
            // This method is generated from the markup at build time and must run before any code
            // uses the markup's content.
            this.InitializeComponent();
        }
    }
}
