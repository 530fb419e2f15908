/*
 * Registers a requirement type with MEF and builds its editing screen, pairing a new CIFSView with
 * a CIFSViewModel over the given requirement.
 */
using System.ComponentModel.Composition;
using GaldaLor.Synergy.RequirementsWorkbench.CIFSApplication.View;
using GaldaLor.Synergy.RequirementsWorkbench.CIFSApplication.ViewModel;
using GaldaLor.Synergy.RequirementsWorkbench.Interfaces;
using GaldaLor.Synergy.Model.Things;

namespace GaldaLor.Synergy.RequirementsWorkbench.CIFSApplication.RequirementTypes
{
    /// <summary>
    /// The two exports let this type be imported either by the "CIFS" contract name or among all
    /// IRequirementsType parts.
    /// </summary>
    [Export("CIFS", typeof(IRequirementsType))]
    [Export(typeof(IRequirementsType))]
    public class CIFSRequirementType : IRequirementsType
    {
        private CIFSView CIFSView { get; set; }
        public string RequirementTypeIdentifier
        {
            get
            {
                return Resources.Properties.Resources.CIFSRequirementsTypeIdentifier;
            }
        }

        public System.Windows.Controls.UserControl CreateRequirementEditingView(Requirement requirement, ICheckRequirementName checkRequirementName)
        {
            CIFSView view = new CIFSView();
            // Bindings in the view resolve against this view model.
            view.DataContext = new CIFSViewModel(requirement, checkRequirementName);
            return view;
        }
    }
}
