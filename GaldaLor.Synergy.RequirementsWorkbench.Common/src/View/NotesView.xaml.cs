/*
 * Code-behind for the notes user control; it only loads its XAML.
 */
using System.Windows.Controls;


namespace GaldaLor.Synergy.RequirementsWorkbench.Common.View
{
    public partial class NotesView : UserControl
    {
        public NotesView()
        {
            this.InitializeComponent();
        }
    }
}
