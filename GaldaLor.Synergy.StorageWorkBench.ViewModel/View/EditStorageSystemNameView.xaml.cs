/*
 * Code-behind of the dialog that renames a storage system's controllers; it only loads its markup.
 */
using System.Windows.Controls;

namespace GaldaLor.Synergy.StorageWorkBench.View
{
    public partial class EditStorageSystemNameView : UserControl
    {
        public EditStorageSystemNameView()
        {
            InitializeComponent();
        }
    }
}
