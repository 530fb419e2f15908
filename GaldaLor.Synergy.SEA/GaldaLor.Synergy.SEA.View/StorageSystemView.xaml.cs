/*
 * The storage systems to report on (StorageSystemGridViewModel), each with a Delete button, and the Add Storage System button.
 */
using System.Windows.Controls;

namespace GaldaLor.Synergy.SEA.View
{
    public partial class StorageSystemView : UserControl
    {
        public StorageSystemView()
        {
            InitializeComponent();
        }
    }
}
