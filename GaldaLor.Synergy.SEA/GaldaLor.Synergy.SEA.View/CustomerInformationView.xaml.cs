/*
 * The customer name box (a report needs a name).
 */
using System.Windows.Controls;

namespace GaldaLor.Synergy.SEA.View
{
    public partial class CustomerInformationView : UserControl
    {
        public CustomerInformationView()
        {
            InitializeComponent();
        }
    }
}
