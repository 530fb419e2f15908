/*
 * Plugs the custom application requirement type into the workbench through MEF: it is exported
 * under the IRequirementsType contract both without a name and under the name "Custom
 * Application". When asked for an editor, it builds a view and binds it to a fresh view model for
 * the given requirement.
 */
namespace GaldaLor.Synergy.RequirementsWorkbench.CustomApplication.RequirementTypes
{
    using System.ComponentModel.Composition;

    using GaldaLor.Synergy.Model.Things;
    using GaldaLor.Synergy.RequirementsWorkbench.CustomApplication.View;
    using GaldaLor.Synergy.RequirementsWorkbench.CustomApplication.ViewModel;
    using GaldaLor.Synergy.RequirementsWorkbench.Interfaces;
    using GaldaLor.Synergy.RequirementsWorkbench.Resources.Properties;

    /// <summary>
    /// Class for Creating and Returning Creation View
    /// </summary>
    [Export(typeof(IRequirementsType))]
    [Export("Custom Application", typeof(IRequirementsType))]
    public class CustomAppRequirementType : IRequirementsType
    {
        /// <summary>
        ///  View Requirement Types and Identifiers and Creates the Desired View Here "Your Application Custom Requirements"
        /// </summary>
        /// <value>The requirement type identifier.</value>
        public string RequirementTypeIdentifier
        {
            // The identifier text comes from the shared resources rather than from a literal in
            // this class.
            get { return Resources.CustomAppRequirementsTypeIdentifier; }
        }

        /// <summary>
        /// Creates the requirement editing view.
        /// </summary>
        /// <param name="requirement">The requirement.</param>
        /// <param name="checkRequirementName">Name of the check requirement.</param>
        /// <returns>The requirement editing view.</returns>
        public System.Windows.Controls.UserControl CreateRequirementEditingView(Requirement requirement, ICheckRequirementName checkRequirementName)
        {
            var customApplicationView = new CustomApplicationView();
            // Each call pairs a new view with a new view model built from the requirement and the
            // name checker, and the XAML bindings resolve against this DataContext.
            customApplicationView.DataContext = new CustomApplicationViewModel(requirement, checkRequirementName);
            return customApplicationView;
        }
    }
}
