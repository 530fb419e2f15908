/*
 * Code-behind of the dialog that adds or edits an aggregate; it only loads its markup.
 */
using System.Windows.Controls;

namespace GaldaLor.Synergy.StorageWorkBench.View
{
    public partial class AddAggregateView : UserControl
    {
        public AddAggregateView()
        {
            InitializeComponent();
        }
    }
}
