/*
 * Makes the Exchange requirement type discoverable through MEF and builds its editing control on
 * request. It is exported twice: once under the contract name "Exchange" and once under the plain
 * IRequirementsType contract. An importer can therefore ask for it by that name or collect it with
 * every other requirement type. The identifier comes from the shared resource strings, and each
 * editing request pairs a new ExchangeView with a new ExchangeViewModel.
 */
using System.ComponentModel.Composition;
using System.Windows.Controls;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.RequirementsWorkbench.ExchangeApplication.View;
using GaldaLor.Synergy.RequirementsWorkbench.ExchangeApplication.ViewModel;
using GaldaLor.Synergy.RequirementsWorkbench.Interfaces;
using GaldaLor.Synergy.RequirementsWorkbench.Resources.Properties;
using System;

namespace GaldaLor.Synergy.RequirementsWorkbench.ExchangeApplication.RequirementTypes
{
    /// <summary>
    /// Implements the IRequirementsType interface to provide a view and view model for
    /// Exchange Requirements Types. Typically this view is then placed within a tab of
    /// the main detailed requirement view.
    /// </summary>
    [Export("Exchange", typeof(IRequirementsType))]
    [Export(typeof(IRequirementsType))]
    public class ExchangeRequirementType : IRequirementsType
    {
        /// <summary>
        /// The exchange view
        /// </summary>
        public ExchangeView ExchangeView { get; set; }

        /// <summary>
        /// The requirements type identifier
        /// </summary>
        public string RequirementTypeIdentifier
        {
            get
            {
                return Resources.Properties.Resources.ExchangeRequirementsTypeIdentifier;
            }
        }

        /// <summary>
        /// This method used at run time to create a new View using information in the provided model.
        /// The View and View Model are specific to this Requirements Type.
        /// </summary>
        /// <param name="requirement">The model of the Requirement to create the View for.</param>
        /// <param name="checkRequirementName">Check requirement name method so that this method can be called
        /// when validating  the requirement name.</param>
        /// <returns>Usercontrol for this Requirements Type's detailed view.</returns>
        public UserControl CreateRequirementEditingView(Requirement requirement,
                                   ICheckRequirementName checkRequirementName)
        {
            // Every call makes a separate view and view model, so two editors for one requirement
            // share only the Requirement object. DataContext is assigned after the constructor has
            // run InitializeComponent, and the markup's bindings resolve against it at that point.
            return new ExchangeView { DataContext = new ExchangeViewModel(requirement, checkRequirementName) };
        }
    }
}
