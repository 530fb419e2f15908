/*
 * Code-behind for the application details view that only runs InitializeComponent, whose markup is
 * an empty Grid; no event handlers or state are defined here.
 */
using System.Windows;
using System.Windows.Controls;
using CommonMessages = GaldaLor.Synergy.RequirementsWorkbench.Resources.Properties.CommonMessages;
using Resources = GaldaLor.Synergy.RequirementsWorkbench.Resources.Properties;
using GaldaLor.Synergy.RequirementsWorkbench.Common.Model.Things;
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
