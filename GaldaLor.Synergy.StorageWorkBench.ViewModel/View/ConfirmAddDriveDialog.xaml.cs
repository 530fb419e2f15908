/*
 * Code-behind of the dialog that picks the shelf for the drives an aggregate still needs; it only loads its markup.
 */
using System.Windows.Controls;

namespace GaldaLor.Synergy.StorageWorkBench.View
{
    public partial class ConfirmAddDriveDialog : UserControl
    {
        public ConfirmAddDriveDialog()
        {
            InitializeComponent();
        }
    }
}
