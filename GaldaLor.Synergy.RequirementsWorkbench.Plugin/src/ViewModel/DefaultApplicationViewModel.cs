/*
 * Copies a requirement's application-specific key/value settings into a dictionary whose keys
 * carry a trailing colon, ready for the list box of DefaultApplicationView, and keeps the type
 * identifier as ApplicationType. The copy is taken once in the constructor, so later changes to
 * the requirement are not reflected.
 */
using System.Collections.Generic;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.RequirementsWorkbench.Common.ViewModel;
using GaldaLor.Synergy.RequirementsWorkbench.Interfaces;
using System.Linq;

namespace GaldaLor.Synergy.RequirementsWorkbench.Plugin.ViewModel
{
	[AutoNotifyPropertyChanged]
	public class DefaultApplicationViewModel : BaseViewModel
	{
		public DefaultApplicationViewModel(Requirement requirement, ICheckRequirementName checkRequirementName)
			: base(requirement, checkRequirementName)
		{
			ApplicationType = requirement.RequirementTypeIdentifier;
			DefaultApplicationParameters = new Dictionary<string, string>();

            System.Collections.Generic.List<System.Collections.Generic.KeyValuePair<string, string>> appspecificreqval = requirement.ApplicationSpecificRequirements.ToList();

            // Each key gains a colon, so a setting ("Size", "10") shows as "Size:" beside "10".
            appspecificreqval.ToList().ForEach(kvp => DefaultApplicationParameters.Add(kvp.Key + ":", kvp.Value));
		}

		public string ApplicationType { get; private set; }

		public Dictionary<string, string> DefaultApplicationParameters { get; set; }
	}
}
