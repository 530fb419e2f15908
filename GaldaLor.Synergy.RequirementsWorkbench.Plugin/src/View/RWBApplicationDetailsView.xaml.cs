/*
 * Code-behind for the application details view that only runs InitializeComponent; its markup shows
 * the requirement's editor above the Apply, Cancel and Revert buttons. No event handlers or state are
 * defined here.
 */
using System.Windows;
using System.Windows.Controls;
using Resources = GaldaLor.Synergy.RequirementsWorkbench.Resources.Properties;
using GaldaLor.Synergy.RequirementsWorkbench.Common.ViewModel;

namespace GaldaLor.Synergy.RequirementsWorkbench.Plugin.View
{
	/// <summary>
	/// Interaction logic for RWBApplicationDetailsView.xaml
	/// </summary>
	public partial class RWBApplicationDetailsView : UserControl
	{
		public RWBApplicationDetailsView()
		{
			this.InitializeComponent();
		}
	}
}
