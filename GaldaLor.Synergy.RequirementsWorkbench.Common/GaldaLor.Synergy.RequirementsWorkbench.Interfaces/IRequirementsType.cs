/*
 * A kind of requirement (database, file services, ...) that the workbench finds through MEF: its
 * identifier, kept in each requirement's RequirementTypeIdentifier, and the editor it builds for
 * one requirement.
 */
using System.Windows.Controls;
using GaldaLor.Synergy.Model.Things;

namespace GaldaLor.Synergy.RequirementsWorkbench.Interfaces
{
    public interface IRequirementsType
    {
        string RequirementTypeIdentifier { get; }

        UserControl CreateRequirementEditingView(Requirement requirement, ICheckRequirementName checkRequirementName);
    }
}
