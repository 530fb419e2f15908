/*
 * Code-behind for a WPF user control whose look and content come entirely from its paired XAML
 * markup.
 */
using System.Windows.Controls;

namespace GaldaLor.Synergy.RequirementsWorkbench.ExchangeApplication.View
{
    /// <summary>
    /// Interaction logic for ExchangeApplicationInfoView.xaml
    /// </summary>
    public partial class ExchangeApplicationInfoView : UserControl
    {
        /// <summary>
        /// Initializes a new instance of the <see cref="ExchangeApplicationInfoView"/> class.
        /// </summary>
        public ExchangeApplicationInfoView()
        {
            // Must run in the constructor, or the control renders nothing.
            this.InitializeComponent();
        }
    }
}
