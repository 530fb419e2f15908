/*
 * Loads a grid of thirteen licence check boxes in three columns; nothing here reads or sets their
 * state.
 */
using System.Windows.Controls;


namespace GaldaLor.Synergy.QuickPlatformSelector.View
{
	public partial class SelectLicensesView : System.Windows.Controls.UserControl
    {
        #region Constructor
        public SelectLicensesView()
		{
			// Required to initialize variables
			InitializeComponent();
		}
		#endregion
	}
}
