/*
 * Code-behind that only loads the XAML layout; its data comes from the DataContext its creator
 * assigns.
 */
using System.Windows;
using System.Windows.Controls;

namespace GaldaLor.Synergy.RequirementsWorkbench.CIFSApplication.View
{
    /// <summary>
    /// Interaction logic for CIFSView.xaml
    /// </summary>
    public partial class CIFSView : UserControl
    {
        public CIFSView()
        {
            InitializeComponent();
        }
    }
}
