/*
 * Supplies a requirement type exported through MEF under the plain IRequirementsType contract and
 * also under the contract name "LastResort", with its identifier read from the resources. For any
 * requirement it builds a DefaultApplicationView whose data context is a
 * DefaultApplicationViewModel wrapping that requirement and the name checker.
 */
using System.ComponentModel.Composition;
using System.Windows;
using System.Windows.Controls;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.RequirementsWorkbench.Interfaces;
using GaldaLor.Synergy.RequirementsWorkbench.Plugin.View;
using GaldaLor.Synergy.RequirementsWorkbench.Plugin.ViewModel;
using GaldaLor.Synergy.RequirementsWorkbench.Resources.Properties;
using Resources = GaldaLor.Synergy.RequirementsWorkbench.Resources.Properties;

namespace GaldaLor.Synergy.RequirementsWorkbench.RequirementTypes
{
	[Export(typeof(IRequirementsType))]
	[Export("LastResort", typeof(IRequirementsType))]
	public class GenericRequirementType : IRequirementsType
	{
		public string RequirementTypeIdentifier
		{
			get
			{
				return Resources.Properties.Resources.GenericRequirementsTypeIdentifier;
			}
		}

		public UserControl CreateRequirementEditingView(Requirement requirement, ICheckRequirementName checkRequirementName)
		{
			return new DefaultApplicationView { DataContext = new DefaultApplicationViewModel(requirement, checkRequirementName) };
		}
	}
}
