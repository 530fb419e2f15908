/*
 * Wraps one requirement for the application list. It reads and writes the application name and
 * type in the requirement's ApplicationSpecificRequirements dictionary, and builds the display
 * name from them. Selection goes through IsSelected, which first asks the list view model about
 * pending edits, then opens the detail view and enables or disables rows depending on how many are
 * selected. The delete and duplicate commands act on every selected row in the shared workspace
 * list, not only on this instance. AskforSave marks the model as changed and passes the flag to
 * the details view model's Apply/Revert buttons.
 */
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Windows;
using GaldaLor.Synergy.Common.Utility;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Core.Interfaces;
using GaldaLor.Synergy.Core.ViewModelSupport;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.RequirementsWorkbench.Interfaces;
using GaldaLor.Synergy.RequirementsWorkbench.Plugin.PluginBehavior;
using GaldaLor.Synergy.RequirementsWorkbench.Resources.Properties;
using PluginUtil;

namespace GaldaLor.Synergy.RequirementsWorkbench.Plugin.ViewModel
{
    // Most prominently what it gives us is a "PropertyChanged" Event - one of the base pieces to the WPF INotifyPropertyChange design pattern
    
    // You can implement this by hand (known as implementing the INotifyPropertyChanged interface) or...
    // ... you can let PostSharp do it for you by tagging the RequirementViewModel class with the AutoNotifyPropertyChanged annotation and letting Postsharp inject the rest at compile time
    // You don't have to write it - you are getting it for free with this annotation

    [AutoNotifyPropertyChanged]
    public class RequirementViewModel : ICheckRequirementName
    {
        /// <summary>
        /// Model object behind this row. GUID keeps the identifier read in the constructor, so
        /// replacing the model through Requirement does not change GUID.
        /// </summary>
        private Requirement requirement;
        /// <summary>
        /// Shared workspace through which this row reaches the list view model, the scenario model
        /// and the details view model. Every selection change and command goes through it.
        /// </summary>
        private RWBWorkspaceViewModel rwbWorkspaceViewModel;
        private bool isSelected;
        private string uniqueApplicationName;
        /// <summary>
        /// Holds only what the ApplicationName setter last stored. GetUniqueApplicationName reads
        /// the dictionary instead, so the display name does not depend on this field.
        /// </summary>
        private string applicationName;
        private bool askForSave;
        
        /// <summary>
        /// The GUID is copied from the model here, so a model must have its final identifier before
        /// it is wrapped. Rows start visible with the notes icon hidden, and the commands exist
        /// before any binding reads them.
        /// </summary>
        public RequirementViewModel(Requirement requirement, RWBWorkspaceViewModel rwbWorkspaceViewModel)
        {
            this.requirement = requirement;
            this.rwbWorkspaceViewModel = rwbWorkspaceViewModel;
            GUID = this.requirement.Identifier;
            Visible = Visibility.Visible;
            NotesIcon = Visibility.Hidden;
            AttachCommands();
        }
        private void AttachCommands()
        {
            DeleteCommand = new ComposableCommand(DeleteRequirements);
            DuplicateCommand = new ComposableCommand(DuplicateRequirement);
        }
        public Requirement Requirement
        {
            get { return requirement; }
            set { requirement = value; }
        }
        public bool IsNewRequirement { get; set; }
        public System.Guid GUID { get; private set; }
        /// <summary>
        /// Only true is pushed into requirement.IsChanged, so clearing the flag never marks the
        /// model unchanged. The Apply/Revert buttons get the flag and IsNewRequirement on every
        /// set.
        /// </summary>
        public bool AskforSave
        {
            get { return askForSave; }
            set
            {
                askForSave = value;
                if (value)
                    requirement.IsChanged = value;
                rwbWorkspaceViewModel.RWBApplicationDetailsViewModel.ShowHideApplyRevertButtons(value, IsNewRequirement);
            }
        }
        public Visibility NotesIcon { get; set; }
        public Visibility Visible { get; set; }
        /// <summary>
        /// Selection rules shared by the whole list, so setting one row can change the state of the
        /// others.
        /// </summary>
        public bool IsSelected
        {
            get { return isSelected; }
            set
            {
                // If the selection was made on the window side, this does the clean-up we need
                if (!value)
                {
                    // When the prompt returns false the setter exits before the field changes, so
                    // the row stays selected.
                    if (!rwbWorkspaceViewModel.RWBApplicationListViewModel.PromptTheUserToSaveTheChangesIfUncommittedChangesExists())
                        return;
                }
                else
                {
                    // When any row still has unsaved edits, that row's backing field is set
                    // directly, bypassing this setter. This row's selection is refused, which
                    // keeps the user on the edited entry.
                    var outstandingRequirement = rwbWorkspaceViewModel.RWBApplicationListViewModel.Requirements.FirstOrDefault(requirement => requirement.AskforSave);
                    if (outstandingRequirement!= null)
                    {
                            outstandingRequirement.isSelected= true;
                        return;
                    }
                }
                // The equality check comes after the guards, so the save prompt and the
                // pending-edit check run even when the value is not changing.
                if (isSelected == value)
                    return;
                
                
                isSelected = value;
                // Reset first, then recomputed below for every selected row. A deselected row
                // keeps true because it is no longer in the selected set.
                IsEnabled = true;
                if (value)
                    ShowRequirementDetailView();
                // Lazy query that is evaluated again by Count and ToList, so it sees this row's
                // new value. With two rows selected both get IsEnabled false; with one, that row
                // gets true.
                var selectedRequirements = 
                    rwbWorkspaceViewModel.RWBApplicationListViewModel.Requirements.Where(r => r.IsSelected);
                if (selectedRequirements.Count() > 1)
                {
                    selectedRequirements.ToList().ForEach(r => r.IsEnabled = false);
                }
                else
                {
                    selectedRequirements.ToList().ForEach(r => r.IsEnabled = true);
                }
            }
        }
        public bool IsEnabled { get; private set; }
        
        public string UniqueApplicationName
        {
            get
            {
                // Names of 30 or more characters are shortened to their first 29 characters plus
                // "...". For example, a 35-character name shows as 32 characters. A 29-character
                // name is shown whole.
                return uniqueApplicationName = GetUniqueApplicationName().Length < 30
                           ? GetUniqueApplicationName()
                           : GetUniqueApplicationName().Substring(0, 29) + "...";
            }
            set { uniqueApplicationName = value; }
        }
        
        /// <summary>
        /// Full display name without the shortening, for when the list text ends in "...".
        /// </summary>
        public string UniqueApplicationNameToolTip
        {
            get { return GetUniqueApplicationName(); }
        }

        public string ApplicationName
        {
            get { return applicationName; }
            set
            {
                applicationName = value;
                requirement.ApplicationSpecificRequirements[Resources.Properties.Resources.ApplicationNameKey] =
                    value;
            }
        }
        /// <summary>
        /// Display names of the other visible, unselected rows, in the same shortened form the list
        /// shows.
        /// </summary>
        public List<string> UniqueApplicationNames
        {
            get
            {
                return rwbWorkspaceViewModel.RWBApplicationListViewModel.Requirements.Where(req => !req.isSelected &&
                                                                                                   req.Visible ==
                                                                                                   Visibility.Visible).
                    Select(req => req.UniqueApplicationName).ToList();
            }
        }

        public string ApplicationType
        {
            get
            {
                // A missing key and an empty value are treated alike. Both fall back to the
                // default for the requirement type.
                var application = requirement.ApplicationSpecificRequirements.ContainsKey(Resources.Properties.Resources.ApplicationKey) ? requirement.ApplicationSpecificRequirements[Resources.Properties.Resources.ApplicationKey] : string.Empty;
                if(string.IsNullOrEmpty(application))
                    return GetApplicationType(application);
                return application;
            }
            set
            {
                // The setter stores the value as given, so storing an empty string makes the
                // getter fall back to the default again.
                requirement.ApplicationSpecificRequirements[Resources.Properties.Resources.ApplicationKey] = value;
            }
        }
        
        private string GetUniqueApplicationName()
        {
            var applicationName =
                requirement.ApplicationSpecificRequirements.ContainsKey(
                    Resources.Properties.Resources.ApplicationNameKey)
                    ? requirement.ApplicationSpecificRequirements[Resources.Properties.Resources.ApplicationNameKey]
                    : string.Empty;
            // For example, name "Mail" with type "Exchange 2010" gives "Mail (Exchange 2010)". An
            // empty type adds no brackets, and a missing name key leaves only the bracketed type.
            return applicationName + (!string.IsNullOrEmpty(ApplicationType) ? " (" + ApplicationType + ")" : string.Empty);
        }
        /// <summary>
        /// Each case returns the given value when it is non-empty and a default label otherwise.
        /// ApplicationType calls this only with an empty string, so the defaults decide. "Database"
        /// defaults to empty, which leaves its display name without brackets. An unknown type
        /// identifier returns the input unchanged.
        /// </summary>
        private string GetApplicationType(string application)
        {
            switch (requirement.RequirementTypeIdentifier)
            {
                case "Exchange":
                    if(!string.IsNullOrEmpty(application))
                        return application;
                    return "Exchange 2010";
                case "CIFS":
                    if (!string.IsNullOrEmpty(application))
                        return application;
                    return "CIFS File Services";
                case "Database":
                    if (!string.IsNullOrEmpty(application))
                        return application;
                    return string.Empty;
                case "Custom Application":
                    if (!string.IsNullOrEmpty(application))
                        return application;
                    return "Application";
                case "Virtual Desktop":
                    if (!string.IsNullOrEmpty(application))
                        return application;
                    return "Virtual Desktop";
            }
            return application;      
        }

        public void ShowRequirementDetailView()
        {
            // Runs every time a row becomes selected, including the automatic reselection after a
            // delete.
            RWBBehaviorFactory.CreateRequirementsDetailsView(requirement, rwbWorkspaceViewModel, IsNewRequirement);
        }
        
        // if we don't stop this as test it the message box will come up and then the test will never, ever stop and the user will have to come back if we
        // leave this like this
        public static bool IsRunningUnderTest {get; set;}
        
        /// <summary>
        /// Acts on all selected rows of the shared list, whichever row's command fired. When the
        /// static IsRunningUnderTest flag is true, both confirmations count as Yes and no box is
        /// shown.
        /// </summary>
        public void DeleteRequirements()
        {
            var selectedRequirements = GetSelectedRequirementViewModel();
            // ToList copies the selection before anything is removed. The selection query
            // enumerates the same Requirements collection that Remove modifies, so the copy keeps
            // the enumeration valid.
            var DoTheDeletion = new System.Action<System.Collections.Generic.IEnumerable<RequirementViewModel>>((requirements) =>
                                                                                        requirements.ToList().ForEach(r =>
                                                                                                                          {
                                                                                                                                                                                                         rwbWorkspaceViewModel.RWBApplicationListViewModel.Requirements.Remove(r);
                                                                                                                                                                                                         // Removing from both the list view model and the
                                                                                                                                                                                                         // scenario model keeps them in step; the scenario
                                                                                                                                                                                                         // count decides the reselection below.
                                                                                                                                                                                                         rwbWorkspaceViewModel.ScenarioModel.Remove(r.requirement);
                                                                                                                          // TotalApps is recounted after each removal, and the
                                                                                                                          // export and print flags are re-raised so their
                                                                                                                          // enabled state follows the new count.
                                                                                                                          rwbWorkspaceViewModel.TotalApps =
                                                                                                                              rwbWorkspaceViewModel.RWBApplicationListViewModel.
                                                                                                                                  Requirements.Count;
                                                                                                                          ((IHaveOnPropertyChangedMethod)rwbWorkspaceViewModel).OnPropertyChanged("IsExportToFileEnabled");
                                                                                                                          ((IHaveOnPropertyChangedMethod)rwbWorkspaceViewModel).OnPropertyChanged("IsPrintEnabled");
                                                                                                                          // Reached when the last row is gone; the welcome
                                                                                                                          // view is shown instead of a detail view.
                                                                                                                          if (rwbWorkspaceViewModel.TotalApps == 0)
                                                                                                                          {
                                                                                                                              // send a new event to the system to let it know nothing is selected cause there are no more requirements.
                                                                                                                              RWBBehaviorFactory.ShowHideWelcomeView(rwbWorkspaceViewModel);
                                                                                       
                                                                                                                          }
                                                                                          }
                                                                                                                            ));                                                                          
            // A single selection is named in the prompt. Any other count, including zero, uses the
            // plural message with the number.
            if (selectedRequirements.Count() == 1)
            {
                var result = IsRunningUnderTest ? MessageBoxResult.Yes :
                    MessageBox.Show(string.Format("Are you sure you would like to delete requirement '{0}' ?",
                                                  selectedRequirements.FirstOrDefault().ApplicationName),
                                    "Delete Requirement Confirmation", MessageBoxButton.YesNo);
                if (result == MessageBoxResult.Yes)
                {
                    DoTheDeletion(selectedRequirements);
                     // After a confirmed delete, the first visible remaining row is selected
                     // through its IsSelected setter, which opens its detail view.
                     if (rwbWorkspaceViewModel.ScenarioModel.Requirements.Count > 0)
                   {
                        // Pick the first visible requirement left after the deletion
                         var firstVisible = rwbWorkspaceViewModel.RWBApplicationListViewModel.Requirements.Where(req => req.Visible == Visibility.Visible).FirstOrDefault();
                         if (firstVisible != null)
                             firstVisible.IsSelected = true;
                        return;
                    }
                }
            }
            else
            {
                var result = IsRunningUnderTest ? MessageBoxResult.Yes: 
                    MessageBox.Show(string.Format("Are you sure you would like to delete these '{0}' requirements ?",
                                                       selectedRequirements.Count()),
                                        "Delete Requirement Confirmation", MessageBoxButton.YesNo);
                if (result == MessageBoxResult.Yes)
                {
                    DoTheDeletion(selectedRequirements);
                     if (rwbWorkspaceViewModel.ScenarioModel.Requirements.Count > 0)
                   {
                        // Pick the first visible requirement left after the deletion
                            var firstVisible = rwbWorkspaceViewModel.RWBApplicationListViewModel.Requirements.Where(req => req.Visible == Visibility.Visible).FirstOrDefault();
                            if (firstVisible != null)
                                firstVisible.IsSelected = true;
                    }
                }
            }
        }
        
        public ComposableCommand EditCommand { get; private set; }
        /// <summary>
        /// Created in AttachCommands and bound to DeleteRequirements and DuplicateRequirement on
        /// this instance.
        /// </summary>
        public ComposableCommand DeleteCommand { get; private set; }
        public ComposableCommand DuplicateCommand { get; private set; }
        
         public void DuplicateRequirement()
         {
             // Only the first selected row is copied, even when several are selected.
             var selectedRequirements = GetSelectedRequirementViewModel();
             var selectedRequirementViewModel = selectedRequirements.FirstOrDefault();
             if (selectedRequirementViewModel == null)
             {
                 return;
             }
             // The clone gets a new identifier before the view model is built. This order matters
             // because the constructor copies Identifier into GUID.
             var requirement = ObjectCopier.Clone(selectedRequirementViewModel.requirement);
             ((IHaveGloballyUniqueIdentifier)requirement).GetNewIdentifier();
             var requirementViewModel = new RequirementViewModel(requirement, rwbWorkspaceViewModel);
             // The copy's name is made unique against every row's ApplicationName, starting with
             // suffix count 1.
             requirementViewModel.ApplicationName = CreateDuplicateRequiremtName(selectedRequirementViewModel.ApplicationName, 1);
             rwbWorkspaceViewModel.RWBApplicationListViewModel.AddRequirement(requirement, requirementViewModel);
         }

        /// <summary>
        /// Lazy query over the backing field, evaluated again on each enumeration, so it reflects
        /// selection changes made in between.
        /// </summary>
        private IEnumerable<RequirementViewModel> GetSelectedRequirementViewModel()
        {
             return
                 rwbWorkspaceViewModel.RWBApplicationListViewModel.Requirements.Where(rvm => rvm.isSelected);
        
        }
         /// <summary>
         /// Compares case-insensitively against every row's ApplicationName. On a clash it builds
         /// Util.GetIndex of the current candidate plus "(count)" and retries with count plus one.
         /// The first clash uses 1, the next 2, and so on, until no row matches.
         /// </summary>
         public string CreateDuplicateRequiremtName(string requirementName, int count)
         {
             var equivalentRequirement =
               rwbWorkspaceViewModel.RWBApplicationListViewModel.Requirements.Where(
                    r => r.ApplicationName.ToLower() == requirementName.ToLower()).FirstOrDefault();
                if (equivalentRequirement != null)
                {
                    // Each retry feeds the previous candidate back into Util.GetIndex, so the base
                    // of the next name comes from that candidate rather than the original name.
                    requirementName = string.Concat(Util.GetIndex(requirementName), "(", count, ")");
                    requirementName = CreateDuplicateRequiremtName(requirementName, count + 1);

                }
                return requirementName;
            }
    }
}
