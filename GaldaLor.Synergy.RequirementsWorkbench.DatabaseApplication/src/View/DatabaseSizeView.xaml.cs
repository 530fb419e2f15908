/*
 * Code-behind for a second WPF user control, whose constructor does nothing but load its markup.
 */
namespace GaldaLor.Synergy.RequirementsWorkbench.DatabaseApplication.View
{
    using System.Windows.Controls;

    /// <summary>
    /// Interaction logic for DatabaseSizeView.xaml
    /// </summary>
    public partial class DatabaseSizeView : UserControl
    {
        /// <summary>
        /// Initializes a new instance of the DatabaseSizeView class
        /// </summary>
        public DatabaseSizeView()
        {
            // This call builds the control's layout from its markup file; without it the control
            // stays blank.
            this.InitializeComponent();
        }
    }
}
