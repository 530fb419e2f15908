/*
 * Loads the summary tab layout: the chosen platform, then disk, capacity and performance (in TiB or
 * TB), and hardware information.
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
