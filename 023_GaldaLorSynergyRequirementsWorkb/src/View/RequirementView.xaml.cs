/*
 * Code-behind that only loads the markup of a user control whose layout is a single empty Grid; it
 * adds no behaviour of its own.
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
	/// Interaction logic for RequirementView.xaml
	/// </summary>
	public partial class RequirementView : UserControl
	{
		public RequirementView()
		{
			InitializeComponent();
		}
	}
}
