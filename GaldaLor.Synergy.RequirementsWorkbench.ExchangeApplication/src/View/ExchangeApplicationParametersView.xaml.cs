/*
 * Code-behind for the parameters user control, holding no fields or logic of its own.
 */
using System.Windows.Controls;

namespace GaldaLor.Synergy.RequirementsWorkbench.ExchangeApplication.View
{
    /// <summary>
    /// Interaction logic for ExchangeApplicationParametersView.xaml
    /// </summary>
    public partial class ExchangeApplicationParametersView : UserControl
    {
        /// <summary>
        /// Initializes a new instance of the <see cref="ExchangeApplicationParametersView"/> class.
        /// </summary>
        public ExchangeApplicationParametersView()
        {
            // Builds the element tree declared in the XAML; without this call the control stays
            // empty.
            this.InitializeComponent();
        }
    }
}
