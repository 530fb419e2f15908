/*
 * The scenario recovery dialog's content: the backup's description and the Restore and Discard
 * buttons of RestoreBackupViewModel.
 */
using System.Windows.Controls;

namespace GaldaLor.Synergy.MyPortfolio.Interface.View
{
    public partial class RestoreBackupView : UserControl
    {
        public RestoreBackupView()
        {
            InitializeComponent();
        }
    }
}
