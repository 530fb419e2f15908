/*
 * The requirement's row in the workbench list as its editor sees it: the names the other rows show,
 * the instance name and application the editor assigns once they pass the check, the notes icon,
 * and AskforSave, set while the editor holds changes not yet applied.
 */
using System.Collections.Generic;
using System.Windows;

namespace GaldaLor.Synergy.RequirementsWorkbench.Interfaces
{
    public interface ICheckRequirementName
    {
        List<string> UniqueApplicationNames { get; }

        string ApplicationName { get; set; }

        string ApplicationType { get; set; }

        string UniqueApplicationName { get; set; }

        bool AskforSave { get; set; }

        Visibility NotesIcon { get; set; }
    }
}
