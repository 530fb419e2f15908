/*
 * Loads the summary tab layout: three stacked, still empty grids for disk, capacity and
 * performance, and hardware information.
 */
using System.Windows;
using System.Windows.Controls;

namespace GaldaLor.Synergy.QuickPlatformSelector.View
{	
	public partial class ResultsSummaryView : UserControl
	{
		#region Constructor
		public ResultsSummaryView()
		{
			// Required to initialize variables
			InitializeComponent();
		}
		#endregion
	}
}
