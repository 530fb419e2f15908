/*
 * Code-behind for the database application info view; it only builds the controls declared in its
 * markup.
 */
using System.Windows.Controls;

namespace GaldaLor.Synergy.RequirementsWorkbench.DatabaseApplication.View
{
    /// <summary>
    /// Interaction logic for DatabaseApplicationInfoView.xaml
    /// </summary>
    public partial class DatabaseApplicationInfoView : UserControl 
    {
        public DatabaseApplicationInfoView()
        {
            // Creates the markup's elements.
            this.InitializeComponent();
        }
    }
}
