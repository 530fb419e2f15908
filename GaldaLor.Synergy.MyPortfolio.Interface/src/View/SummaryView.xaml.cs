/*
 * Provides the code-behind for the summary user control, whose constructor only loads the
 * XAML-defined content through InitializeComponent.
 */
using System.Windows.Controls;

namespace GaldaLor.Synergy.MyPortfolio.Interface.View
{
    /// <summary>
    /// Interaction logic for SummaryView.xaml
    /// </summary>
    public partial class SummaryView : UserControl
    {
        /// <summary>
        /// Initializes a new instance of the SummaryView class.
        /// </summary>
        public SummaryView()
        {
            InitializeComponent();
        }
    }
}
