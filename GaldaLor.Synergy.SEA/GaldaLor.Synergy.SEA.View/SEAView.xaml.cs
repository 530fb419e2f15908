/*
 * The Storage Efficiency Analyzer's screen: the customer name, the storage systems, the report options and the button bar.
 */
using System.Windows.Controls;

namespace GaldaLor.Synergy.SEA.View
{
    public partial class SEAView : UserControl
    {
        public SEAView()
        {
            InitializeComponent();
        }
    }
}
