/*
 * Registers the Virtual Desktop requirement type with MEF and builds its editing screen on demand.
 * Each call to CreateRequirementEditingView makes a fresh VirtualDesktopView whose DataContext is
 * a new VirtualDesktopViewModel over the given requirement, so no view or view model is shared
 * between requirements.
 */
using System.ComponentModel.Composition;
using System.Windows.Controls;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.RequirementsWorkbench.Interfaces;
using GaldaLor.Synergy.RequirementsWorkbench.VirtualDesktopApplication.View;
using GaldaLor.Synergy.RequirementsWorkbench.VirtualDesktopApplication.ViewModel;

namespace GaldaLor.Synergy.RequirementsWorkbench.VirtualDesktopApplication.RequirementTypes
{
    /// <summary>
    /// Exported twice, under the named contract and under the plain type contract, so an import
    /// asking for either one finds this type.
    /// </summary>
    [Export("Virtual Desktop", typeof(IRequirementsType))]
    [Export(typeof (IRequirementsType))]
    public class VirtualDesktopRequirementType : IRequirementsType
    {
        public VirtualDesktopView VirtualDesktopView { get; set; }

       public string RequirementTypeIdentifier
        {
            get { return Resources.Properties.Resources.VirtualDesktopRequirementsTypeIdentifier; }
        }

       public UserControl CreateRequirementEditingView(Requirement requirement,ICheckRequirementName checkRequirementName)
        {
            var virtualDesktopView = new VirtualDesktopView();
            virtualDesktopView.DataContext = new VirtualDesktopViewModel(requirement, checkRequirementName);
            return virtualDesktopView;
        }
    }
}
