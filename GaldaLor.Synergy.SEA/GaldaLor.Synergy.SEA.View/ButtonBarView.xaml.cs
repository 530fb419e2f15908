/*
 * The Generate Report button.
 */
using System.Windows.Controls;

namespace GaldaLor.Synergy.SEA.View
{
    public partial class ButtonBarView : UserControl
    {
        public ButtonBarView()
        {
            // This must run first: it builds the markup, including GenerateReportButton, which
            // accepted imports later enable.
            InitializeComponent();
        }
    }
}
