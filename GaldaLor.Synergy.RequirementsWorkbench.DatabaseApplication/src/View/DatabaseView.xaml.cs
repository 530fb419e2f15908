/*
 * Code-behind that loads the XAML stacking the info, size and performance subviews.
 */
using System.Windows.Controls;


namespace GaldaLor.Synergy.RequirementsWorkbench.DatabaseApplication.View
{
    public partial class DatabaseView : UserControl
    {
        public DatabaseView()
        {
            InitializeComponent();
        }
    }
}
