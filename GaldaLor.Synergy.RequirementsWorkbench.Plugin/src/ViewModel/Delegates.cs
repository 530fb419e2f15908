/*
 * Declares callback signatures for applying or reverting edits to a requirement, and for
 * cancelling them.
 */
using GaldaLor.Synergy.Model.Things;

namespace GaldaLor.Synergy.RequirementsWorkbench.Plugin.ViewModel
{
    public delegate void ApplyRevertChangesDelegate(Requirement requirement, bool apply, int applyClickedCount);

    public delegate void CancelDetailsDelegate(Requirement requirement);
}
