/*
 * Registers a database application requirement type with MEF and, on request, builds its editing
 * view as a DatabaseView bound to a new DatabaseViewModel for the requirement.
 */
using System.ComponentModel.Composition;
using System.Windows.Controls;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.RequirementsWorkbench.Interfaces;
using GaldaLor.Synergy.RequirementsWorkbench.Resources;
using GaldaLor.Synergy.RequirementsWorkbench.DatabaseApplication.ViewModel;
using GaldaLor.Synergy.RequirementsWorkbench.DatabaseApplication.View;


namespace GaldaLor.Synergy.RequirementsWorkbench.DatabaseApplication.RequirementTypes
{
    /// <summary>
    /// Exported under both the default IRequirementsType contract and the named "Database"
    /// contract, so importers of either kind find it.
    /// </summary>
    [Export(typeof(IRequirementsType))]
    [Export("Database", typeof(IRequirementsType))]
    public class DatabaseRequirementType : IRequirementsType
    {
        private DatabaseView DatabaseView { get; set;}
 
        public string RequirementTypeIdentifier
        {
            get
            {
                return Resources.Properties.Resources.DatabaseRequirementsTypeIdentifier;
            }
        }
      
        /// <summary>
        /// Each call builds a new view and view model, so nothing is shared between requirements.
        /// </summary>
        public UserControl CreateRequirementEditingView(Requirement requirement, ICheckRequirementName checkRequirementName)
        {
            return new DatabaseView { DataContext = new DatabaseViewModel(requirement, checkRequirementName) };
        }
    }
}
