/*
 * Loads the results area: a tab control whose only tab, Summary, holds a public
 * ResultsSummaryView. QPSView spans it across five rows.
 */
using System.Windows;
using System.Windows.Controls;


namespace GaldaLor.Synergy.QuickPlatformSelector.View
{	
	public partial class ResultsView : UserControl
	{
		#region Constructor
		public ResultsView()
		{
			// Required to initialize variables
			InitializeComponent();
		}
		#endregion
	}
}
