/*
 * The energy costs of the report (ReportOptionsViewModel); a value that fails its check is marked.
 */
using System.Windows.Controls;

namespace GaldaLor.Synergy.SEA.View
{
    public partial class ReportOptionsView : UserControl
    {
        public ReportOptionsView()
        {
            InitializeComponent();
        }
    }
}
