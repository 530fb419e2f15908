/*
 * Drives the add and edit form for one project at a time: the same instance is reloaded for each
 * project named in a ShowProjectDetail message, and its mode decides between Save/Cancel and
 * Apply/Revert. Loading copies the stored project's values into the properties, and every tracked
 * setter then compares its new value with the stored one and records or removes the difference in
 * the ChangedFields dictionary that the projects list view model owns, keyed by this instance.
 * Saving builds a fresh Project from the form, rejects a duplicate name, and then either adds the
 * project to the list and repository or updates the existing one and renames its attachment
 * folder. Contacts are edited in place in the project's own collection, so cancelling undoes
 * additions and deletions using a GUID snapshot taken at load and the list of deleted contacts.
 */
namespace GaldaLor.Synergy.MyPortfolio.Interface.ViewModel
{
    using System;
    using System.Collections.Generic;
    using System.Collections.ObjectModel;
    using System.ComponentModel.DataAnnotations;
    using System.IO;
    using System.Linq;
    using System.Text.RegularExpressions;
    using System.Windows;
    using System.Windows.Controls;
    using System.Windows.Input;
    using GaldaLor.Synergy.Common;
    using GaldaLor.Synergy.Common.Model;
    using GaldaLor.Synergy.Common.Utility;
    using GaldaLor.Synergy.Core.Aspects;
    using GaldaLor.Synergy.Core.ViewModelSupport;
    using GaldaLor.Synergy.Metrics;
    using GaldaLor.Synergy.MyPortfolio.Interface.View;
    using GaldaLor.Synergy.MyPortfolio.Model;
    using GaldaLor.Synergy.Plugin;
    using GaldaLor.Synergy.MyPortfolio.Interface.Utility;
    using GaldaLor.Synergy.MyPortfolio.Interface.Properties;

    /// <summary>
    /// AddProject View Model
    /// </summary>
    [AutoNotifyPropertyChanged]   
    public class AddProjectViewModel : BaseViewModel 
    {
        /// <summary>
        /// Used only to build the ProjectViewModel instances created when a project is saved.
        /// </summary>
        private readonly ICollectPlugins pluginCollector;
        /// <summary>
        /// The project being edited; null while adding a new project or when nothing is shown.
        /// OpenProjectDetails replaces it on every ShowProjectDetail message, and the tracked
        /// setters compare their values against it.
        /// </summary>
        private ProjectViewModel projectViewModel;
        /// <summary>
        /// Supplies the project list, the repository, the selected project's size and the shared
        /// ChangedFields dictionary this class writes its pending edits into.
        /// </summary>
        private ProjectsListViewModel projectsListViewModel;

        /// <summary>
        /// Billing Address
        /// </summary>
        private AddressViewModel billingAddress;

        /// <summary>
        /// Shipping Address
        /// </summary>
        private AddressViewModel shippingAddress;

        /// <summary>
        /// This field tracks the list of contacts that has been deleted while the dialog was opened per its modal nature.
        /// These fields will be reverted back if a user opens another project without saving the current one.
        /// </summary>
        private  Collection<Contact> listOfContactsToBeReverted;
        
        /// <summary>
        /// Name
        /// </summary>
        private string name;

        /// <summary>
        /// Business Name
        /// </summary>
        private string businessName;

        /// <summary>
        /// Business URL
        /// </summary>
        private string businessURL;

        /// <summary>
        /// Business Industry
        /// </summary>
        private string businessIndustry;

        /// <summary>
        /// Stock Ticker Symbol
        /// </summary>
        private string stockTickerSymbol;

        /// <summary>
        /// Opportunity ID
        /// </summary>
        private string opportunityID;

        /// <summary>
        /// Sales Order Number
        /// </summary>
        private string salesOrderNumber;

        /// <summary>
        /// Target Implementation Date
        /// </summary>
        private DateTime? targetImplementationDate;

        /// <summary>
        /// Target Go Live Date
        /// </summary>
        private DateTime? targetGoLiveDate;

        /// <summary>
        /// PSA Project Number
        /// </summary>
        private string psaProjectNumber;

        /// <summary>
        /// Notes
        /// </summary>
        private string notes;

        /// <summary>
        /// Attachments folder path
        /// </summary>
        private string myPortfolioAttachmentsFolderPath;
        
        /// <summary>
        /// Last Saved Contact GUIDs
        /// </summary>
        private Collection<string> lastSavedContactGUIDs;

        /// <summary>
        /// Tracks the selected TabItem in the Project Details Grid
        /// </summary>
        private bool isSelectedTab;

        /// <summary>
        /// Content for save button
        /// </summary>
        private string addEditButtonContent;

        /// <summary>
        /// Content for cancel button
        /// </summary>
        private string cancelButtonContent;

        /// <summary>
        /// Visibility of Project View
        /// </summary>
        private Visibility isProjectViewVisible;

        /// <summary>
        /// Is View Model Enabled
        /// </summary>
        private bool isEnabled;

        /// <summary>
        /// Checks whether a project is being created or opened from the list
        /// </summary>
        private bool isAddProject;

        /// <summary>
        /// Holds the width of the Delete column
        /// </summary>
        private string deleteColumnWidth;

        /// <summary>
        /// Visibility of Add Contact Button
        /// </summary>
        private Visibility addContactButtonVisiblity;

        /// <summary>
        /// Visibility of ApplyRevert buttons
        /// </summary>
        private Visibility isApplyRevertButtonVisible;

        /// <summary>
        /// Visibility of Employee or Contractor.
        /// </summary>
        private Visibility isEmployeeOrContractor;

        /// <summary>
        /// List of Contacts
        /// </summary>
        private ObservableCollection<Contact> contacts;

        /// <summary>
        /// Selected Contact
        /// </summary>
        private Contact selectedContact;

        /// <summary>
        /// GUID
        /// </summary>
        private string guid;

        /// <summary>
        /// Add/Edit button command
        /// </summary>
        private ComposableCommand addEditButtonCommand;

        /// <summary>
        /// Cancel button command
        /// </summary>
        private ComposableCommand cancelButtonCommand;

        /// <summary>
        /// Open Add Contact Dialog Command
        /// </summary>
        private ComposableCommand openAddContactDialogCommand;

        /// <summary>
        /// Delete Contact Command
        /// </summary>
        private ComposableCommand deleteContactCommand;

        /// <summary>
        /// Double Click Row Command
        /// </summary>
        private ComposableCommand doubleClickRowCommand;
        
        /// <summary>
        /// Add/Edit Project
        /// </summary>
        /// <param name="pluginCollector">pluginCollector</param>        
        /// <param name="projectViewModel">projectViewModel</param>
        /// <param name="projectsListViewModel">projectsListViewModel</param>
        /// <param name="isModal">isModal</param>
        /// <param name="myPortfolioAttachmentsPath">myPortfolioAttachmentsPath</param>
        public AddProjectViewModel(ProjectViewModel projectViewModel, ICollectPlugins pluginCollector, ProjectsListViewModel projectsListViewModel, bool isModal, string myPortfolioAttachmentsPath)
        {
            this.projectViewModel = projectViewModel;
            this.pluginCollector = pluginCollector;
            this.projectsListViewModel = projectsListViewModel;
            this.myPortfolioAttachmentsFolderPath = myPortfolioAttachmentsPath;

            // Must exist before the OpenProjectDetails call below, because AssignValuesFromProject
            // clears it during every load.
            this.ListOfContactsToBeReverted = new Collection<Contact>();
            // The commands are created once here and keep pointing at this instance across every
            // project it is reloaded with.
            this.AttachCommands();

            // The payload may be a ProjectViewModel, a bool or null; OpenProjectDetails sorts
            // these cases, so one registered instance serves every project the list opens.
            Mediator.Instance.Register(
                                        (x) =>
                                        {
                                            OpenProjectDetails(x);
                                        },
                                        ViewModelMessages.ShowProjectDetail);

            // A boxed bool is never null and never a ProjectViewModel, so this first load always
            // takes the else branch in OpenProjectDetails: projectViewModel is set back to null
            // and IsAddProject to isModal, so the form starts from empty values whatever
            // projectViewModel the constructor received.
            this.OpenProjectDetails(isModal);

            // A size update only re-raises ProjectSize, which reads the size from the list view
            // model each time it is asked.
            Mediator.Instance.Register(
                                        (x) =>
                                        {
                                            RefreshProjectSize();
                                        },
                                        ViewModelMessages.ProjectSizeUpdated);
        }

        /// <summary>
        /// Gets a value indicating whether IsValid
        /// </summary>
        public override bool IsValid
        {
            get
            {
                // Error returns either null or the text "Error", so this is true exactly when both
                // name rules in Error hold.
                return string.IsNullOrEmpty(this.Error);
            }
        }

        /// <summary>
        /// Gets Error
        /// </summary>
        public override string Error
        {
            get
            {
                // Both names must be non-null and start with a letter a to z in either case; the
                // pattern checks only the first character. For example "Acme Corp" passes, "1Acme"
                // fails, and an empty string fails because the pattern needs at least one
                // character.
                return this.Name != null && this.BusinessName != null && Regex.IsMatch(this.BusinessName, @"^[a-z].*", RegexOptions.IgnoreCase) && Regex.IsMatch(this.Name, @"^[a-z].*", RegexOptions.IgnoreCase) ? null : "Error";
            }
        }

        /// <summary>
        /// Gets an error message indicating what is wrong with this object
        /// </summary>
        public override string this[string propertyName]
        {
            get
            {
                // An empty string reports no error for the asked property; any property other than
                // the two names always gets it.
                string validationMessage = string.Empty;
                switch (propertyName)
                {
                    // Null and empty give the required message; otherwise the first character must
                    // match the same letter rule that Error uses.
                    case "Name":
                        if (string.IsNullOrEmpty(this.Name))
                        {
                            validationMessage = "Project Name is required";
                        }
                        else if (!Regex.IsMatch(this.Name, @"^[a-z].*", RegexOptions.IgnoreCase))
                        {
                            validationMessage = "Name should start with alphabet";
                        }

                        break;
                    // Uses the same first-letter rule as Name, and also the same "Name should
                    // start with alphabet" text for that case.
                    case "BusinessName":
                        if (string.IsNullOrEmpty(this.BusinessName))
                        {
                            validationMessage = "Business Name is required";
                        }
                        else if (!Regex.IsMatch(this.BusinessName, @"^[a-z].*", RegexOptions.IgnoreCase))
                        {
                            validationMessage = "Name should start with alphabet";
                        }

                        break;
                }

                return validationMessage;
            }
        }

        /// <summary>
        /// Gets or sets Name
        /// </summary>
        [Required(ErrorMessage = "Project Name is required.")]
        public string Name
        {
            get
            {
                return this.name;
            }

            set
            {
                this.name = value;
                // Raises Error and IsValid so bindings that depend on validity refresh after each
                // keystroke.
                this.CanAddProject();
                // The stored value comes from projectViewModel.Name; when adding, it is empty, so
                // any non-empty name is recorded as a change under the key Name.
                this.ShowApplyRevertButton("Name", this.name, this.projectViewModel != null ? this.projectViewModel.Name : string.Empty);
            }
        }

        /// <summary>
        /// Gets or sets Business Name
        /// </summary>
        [Required(ErrorMessage = "Business Name is required.")]
        public string BusinessName
        {
            get
            {
                return this.businessName;
            }

            set
            {
                this.businessName = value;
                // Same validity refresh as Name, since Error depends on both names.
                this.CanAddProject();
                // Compared with projectViewModel.BusinessName, or with an empty string when
                // adding.
                this.ShowApplyRevertButton("BusinessName", this.businessName, this.projectViewModel != null ? this.projectViewModel.BusinessName : string.Empty);
            }
        }
     
        /// <summary>
        /// Gets the attachment size.
        /// </summary>        
        public string ProjectSize
        {
            get
            {
                // Reads the project selected in the list, not this form's project, so the text is
                // empty whenever the list has no selection.
                if (this.projectsListViewModel.SelectedProjectView == null)
                {
                    return string.Empty;
                }
                else
                {
                    // An empty size string also yields an empty text; otherwise a size text of "2
                    // MB" becomes "Project Size: 2 MB".
                    if (this.projectsListViewModel.SelectedProjectSize.Length > 0)
                    {
                        return string.Format("{0}: {1}", "Project Size", this.projectsListViewModel.SelectedProjectSize);
                    }
                    else
                    {
                        return string.Empty;
                    }
                }
            }
        }

        /// <summary>
        /// Gets or sets Business URL
        /// </summary>
        public string BusinessURL
        {
            get
            {
                return this.businessURL;
            }

            set
            {
                this.businessURL = value;
                // When editing, the stored value is read through Project.Customer, so both must be
                // set on the edited project.
                this.ShowApplyRevertButton("BusinessURL", this.businessURL, this.projectViewModel != null ? this.projectViewModel.Project.Customer.BusinessURL : string.Empty);
            }
        }

        /// <summary>
        /// Gets or sets Business Industry
        /// </summary>
        public string BusinessIndustry
        {
            get
            {
                return this.businessIndustry;
            }

            set
            {
                this.businessIndustry = value;
                // Same comparison pattern as BusinessURL, against the customer's stored industry.
                this.ShowApplyRevertButton("BusinessIndustry", this.businessIndustry, this.projectViewModel != null ? this.projectViewModel.Project.Customer.BusinessIndustry : string.Empty);
            }
        }

        /// <summary>
        /// Gets or sets Stock Ticker Symbol
        /// </summary>
        public string StockTickerSymbol
        {
            get
            {
                return this.stockTickerSymbol;
            }

            set
            {
                this.stockTickerSymbol = value;
                // Recorded under the key StockStickerSymbol; marking and unmarking both use that
                // key, so they stay paired.
                this.ShowApplyRevertButton("StockStickerSymbol", this.stockTickerSymbol, this.projectViewModel != null ? this.projectViewModel.Project.Customer.StockTickerSymbol : string.Empty);
            }
        }

        /// <summary>
        /// Gets or sets Opportunity ID
        /// </summary>
        public string OpportunityID
        {
            get
            {
                return this.opportunityID;
            }

            set
            {
                this.opportunityID = value;
                // Compared with the stored Project.OpportunityID; AddEditButtonPressed separately
                // decides whether a change of this value is logged.
                this.ShowApplyRevertButton("OpportunityID", this.opportunityID, this.projectViewModel != null ? this.projectViewModel.Project.OpportunityID : string.Empty);
            }
        }

        /// <summary>
        /// Gets or sets Sales Order Number
        /// </summary>
        public string SalesOrderNumber
        {
            get
            {
                return this.salesOrderNumber;
            }

            set
            {
                this.salesOrderNumber = value;
                // Compared with the stored sales order number, or an empty string when adding.
                this.ShowApplyRevertButton("SalesOrderNumber", this.salesOrderNumber, this.projectViewModel != null ? this.projectViewModel.Project.SalesOrderNumber : string.Empty);
            }
        }

        /// <summary>
        /// Gets or sets Target Implementation Date
        /// </summary>
        public DateTime? TargetImplementationDate
        {
            get
            {
                return this.targetImplementationDate;
            }

            set
            {
                this.targetImplementationDate = value;
                // Stays empty when there is no project or no stored date, so a null date on both
                // sides compares equal.
                string originalString = string.Empty;

                if (this.projectViewModel != null && this.projectViewModel.Project.ImplementationDate != null)
                {
                    // Both sides are turned into MM/dd/yyyy text, so two values on the same day
                    // compare equal even when their time of day differs.
                    originalString = string.Format("{0:MM/dd/yyyy}", this.projectViewModel.Project.ImplementationDate);
                }

                // A null new value formats to an empty string, which is still non-null, so
                // clearing a stored date is recorded as a change.
                this.ShowApplyRevertButton("ImplementationDate", string.Format("{0:MM/dd/yyyy}", this.targetImplementationDate), originalString);
            }
        }

        /// <summary>
        /// Gets or sets Target Go Live Date
        /// </summary>
        public DateTime? TargetGoLiveDate
        {
            get
            {
                return this.targetGoLiveDate;
            }

            set
            {
                this.targetGoLiveDate = value;
                string originalString = string.Empty;

                if (this.projectViewModel != null && this.projectViewModel.Project.GoLiveDate != null)
                {
                    // Same day-level text comparison as the implementation date, applied to the
                    // go-live date.
                    originalString = string.Format("{0:MM/dd/yyyy}", this.projectViewModel.Project.GoLiveDate);
                }

                this.ShowApplyRevertButton("GoLiveDate", string.Format("{0:MM/dd/yyyy}", this.targetGoLiveDate), originalString);
            }
        }

        /// <summary>
        /// Gets or sets PSA Project Number
        /// </summary>
        public string PSAProjectNumber
        {
            get
            {
                return this.psaProjectNumber;
            }

            set
            {
                this.psaProjectNumber = value;
                // Compared with the stored PSA project number, or an empty string when adding.
                this.ShowApplyRevertButton("PSAProjectNumber", this.psaProjectNumber, this.projectViewModel != null ? this.projectViewModel.Project.PSAProjectNumber : string.Empty);
            }
        }

        /// <summary>
        /// Gets or sets Billing Address
        /// </summary>
        public AddressViewModel BillingAdress
        {
            get
            {
                return this.billingAddress;
            }

            set
            {
                // Any new value is changed at once, so assigning null throws a
                // NullReferenceException on the next line.
                this.billingAddress = value;
                // The billing address hides its address checkbox, while the shipping address shows
                // one.
                this.billingAddress.AddressCheckBoxVisibility = Visibility.Collapsed;
                this.billingAddress.IsEditable = true;
                // Gives the address view model a reference back to this form.
                this.billingAddress.AddProjectViewModel = this;
            }
        }

        /// <summary>
        /// Gets or sets Shipping Address
        /// </summary>
        public AddressViewModel ShippingAdress
        {
            get
            {
                return this.shippingAddress;
            }

            set
            {
                this.shippingAddress = value;
                // Only the shipping address shows the checkbox; the rest of its setup matches the
                // billing address.
                this.shippingAddress.AddressCheckBoxVisibility = Visibility.Visible;
                this.shippingAddress.IsEditable = true;
                this.shippingAddress.AddProjectViewModel = this;
            }
        }

        /// <summary>
        /// Gets or sets Notes
        /// </summary>
        public string Notes
        {
            get
            {
                return this.notes;
            }

            set
            {
                this.notes = value;
                // Notes are tracked like the other text fields; a null stored note counts the same
                // as an empty one.
                this.ShowApplyRevertButton("Notes", this.notes, this.projectViewModel != null ? this.projectViewModel.Project.Notes : string.Empty);
            }
        }

        /// <summary>
        /// Gets or sets add content for save button
        /// </summary>
        public string AddEditButtonText
        {
            get
            {
                return this.addEditButtonContent;
            }

            set
            {
                // These button captions are set by ShowHideControls from the mode: Save/Cancel
                // when adding, Apply/Revert when editing.
                this.addEditButtonContent = value;
            }
        }

        /// <summary>
        /// Gets or sets content for cancel button
        /// </summary>
        public string CancelRevertButtonText
        {
            get
            {
                return this.cancelButtonContent;
            }

            set
            {
                this.cancelButtonContent = value;
            }
        }

        /// <summary>
        /// Gets or sets visibility of Project View
        /// </summary>
        public Visibility IsProjectViewVisible
        {
            get
            {
                return this.isProjectViewVisible;
            }

            private set
            {
                // Written only by OpenProjectDetails, which hides the view when there is neither a
                // project nor an add in progress.
                this.isProjectViewVisible = value;
            }
        }

        /// <summary>
        /// Gets or sets a value indicating whether IsEnabled
        /// </summary>
        public bool IsEnabled
        {
            get
            {
                return this.isEnabled;
            }

            set
            {
                this.isEnabled = value;
            }
        }

        /// <summary>
        /// Gets or sets a value indicating whether IsAddProject
        /// </summary>
        public bool IsAddProject
        {
            get
            {
                return this.isAddProject;
            }

            private set
            {
                // Written only by OpenProjectDetails; true means Save adds a new project, false
                // means Apply updates the one in projectViewModel.
                this.isAddProject = value;
            }
        }

        /// <summary>
        /// Gets a value indicating whether IsReadOnly
        /// </summary>
        public bool IsReadOnly
        {
            get
            {
                // Derived from IsEnabled with no notification of its own, so ShowHideControls
                // raises IsReadOnly explicitly after changing IsEnabled.
                return !this.IsEnabled;
            }
        }

        /// <summary>
        /// Gets or sets a value indicating whether IsSelectedTab
        /// </summary>
        public bool IsSelectedTab
        {
            get
            {
                return this.isSelectedTab;
            }

            set
            {
                this.isSelectedTab = value;
            }
        }

        /// <summary>
        /// Gets or sets width of the delete column
        /// </summary>
        public string DeleteColumnWidth
        {
            get
            {
                return this.deleteColumnWidth;
            }

            set
            {
                this.deleteColumnWidth = value;
            }
        }

        /// <summary>
        /// Gets or sets add visibility of Add Contact Button
        /// </summary>
        public Visibility AddContactButtonVisiblity
        {
            get
            {
                return this.addContactButtonVisiblity;
            }

            set
            {
                this.addContactButtonVisiblity = value;
            }
        }        

        /// <summary>
        /// Gets or sets Visibility of Apply/Revert buttons
        /// </summary>
        public Visibility IsApplyRevertButtonVisible
        {
            get
            {
                return this.isApplyRevertButtonVisible;
            }

            set
            {
                // Set to Visible by any recorded change, to Collapsed or Hidden by
                // ShowHideControls, and to Hidden by MarkProjectAsUnChanged once no change is
                // left.
                this.isApplyRevertButtonVisible = value;
            }
        }

        /// <summary>
        /// Gets or sets Visibility of Employee or Contractor.
        /// </summary>
        public Visibility IsEmployeeOrContractor
        {
            get
            {
                return this.isEmployeeOrContractor;
            }

            set
            {
                this.isEmployeeOrContractor = value;
            }
        }

        /// <summary>
        /// Gets or sets Contacts
        /// </summary>
        public ObservableCollection<Contact> Contacts
        {
            get
            {
                return this.contacts;
            }

            set
            {
                // For an existing project this holds the project's own customer contact
                // collection, not a separate list, so contact dialogs change the stored project
                // directly.
                this.contacts = value;
            }
        }

        /// <summary>
        /// Gets or sets Selected Contact
        /// </summary>
        public Contact SelectedContact
        {
            get
            {
                return this.selectedContact;
            }

            set
            {
                // DoubleClickContactRow opens the edit dialog for this contact and does nothing
                // while it is null.
                this.selectedContact = value;
            }
        }

        /// <summary>
        /// Gets or sets GUID
        /// </summary>
        public string GUID
        {
            get
            {
                return this.guid;
            }

            set
            {
                // Copied into the Project built on Apply, so the edit path can find the stored
                // project and its list entry by GUID.
                this.guid = value;
            }
        }

        /// <summary>
        /// Gets or sets Close Dialog Box instance
        /// </summary>
        public ComposableCommand CloseDialogBox { get; set; }

        /// <summary>
        /// Gets or sets AddButtonCommand instance
        /// </summary>
        public ComposableCommand AddEditButtonCommand
        {
            get
            {
                return this.addEditButtonCommand;
            }

            private set
            {
                this.addEditButtonCommand = value;
            }
        }

        /// <summary>
        /// Gets or sets CancelButtonCommand instance
        /// </summary>
        public ComposableCommand CancelButtonCommand
        {
            get
            {
                return this.cancelButtonCommand;
            }

            private set
            {
                this.cancelButtonCommand = value;
            }
        }

        /// <summary>
        /// Gets or sets Open Add Contact Dialog Command instance
        /// </summary>
        public ComposableCommand OpenAddContactDialogCommand
        {
            get
            {
                return this.openAddContactDialogCommand;
            }

            private set
            {
                this.openAddContactDialogCommand = value;
            }
        }

        /// <summary>
        /// Gets or sets Delete Contact Command instance
        /// </summary>
        public ComposableCommand DeleteContactCommand
        {
            get
            {
                return this.deleteContactCommand;
            }

            private set
            {
                this.deleteContactCommand = value;
            }
        }

        /// <summary>
        /// Gets or sets Double Click Row Command instance
        /// </summary>
        public ComposableCommand DoubleClickRowCommand
        {
            get
            {
                return this.doubleClickRowCommand;
            }

            private set
            {
                this.doubleClickRowCommand = value;
            }
        }

        /// <summary>
        /// Gets projectViewModel
        /// </summary>
        internal ProjectViewModel ProjectViewModel
        {
            get
            {
                // Exposes the edited project to other view models in this assembly; null while
                // adding.
                return this.projectViewModel;
            }
        }

        /// <summary>
        /// Gets or sets List Of Contacts To Be Reverted.
        /// </summary>
        internal Collection<Contact> ListOfContactsToBeReverted
        {
            get
            {
                // Holds each contact deleted during this session; DeleteContact adds to it,
                // CancelButtonPressed puts its members back, and AssignValuesFromProject empties
                // it on each load.
                return this.listOfContactsToBeReverted;
            }

            set
            {
                this.listOfContactsToBeReverted = value;
            }
        }

        /// <summary>
        /// Check the operation mode and passes on to AssignValuesFromProject to assign values to control.
        /// </summary>
        private void CheckModeAssignValuesAndShowControls()
        {
            // Values are assigned first, because their setters rebuild the change tracking for the
            // newly loaded project.
            this.AssignValuesFromProject();
            // Runs second, so the button visibility it sets overrides whatever the setters left
            // while loading.
            this.ShowHideControls();
        }

        /// <summary>
        /// Assign to values from the project to control.
        /// </summary>
        private void AssignValuesFromProject()
        {
            // A new dictionary drops any pending edits of the previous project; since every value
            // below equals its stored value, loading normally leaves it empty.
            this.projectsListViewModel.ChangedFields = new Dictionary<AddProjectViewModel, Dictionary<string, string>>();
            // Each assignment goes through the tracked setter; when adding, every text becomes
            // empty and every original is empty too, so nothing is recorded.
            this.GUID = this.projectViewModel == null ? string.Empty : this.projectViewModel.GUID;
            // Setting Name and BusinessName also raises the validity notifications, so an empty
            // new form starts out invalid.
            this.Name = this.projectViewModel == null ? string.Empty : this.projectViewModel.Name;
            this.BusinessName = this.projectViewModel == null ? string.Empty : this.projectViewModel.BusinessName;
            this.BusinessURL = this.projectViewModel == null ? string.Empty : this.projectViewModel.Project.Customer.BusinessURL;
            this.BusinessIndustry = this.projectViewModel == null ? string.Empty : this.projectViewModel.Project.Customer.BusinessIndustry;
            this.StockTickerSymbol = this.projectViewModel == null ? string.Empty : this.projectViewModel.Project.Customer.StockTickerSymbol;
            this.OpportunityID = this.projectViewModel == null ? string.Empty : this.projectViewModel.Project.OpportunityID;
            this.SalesOrderNumber = this.projectViewModel == null ? string.Empty : this.projectViewModel.Project.SalesOrderNumber;
            // A null date and a missing project both format to an empty string, so no date change
            // is recorded while loading.
            this.TargetImplementationDate = this.projectViewModel == null ? default(DateTime?) : this.projectViewModel.Project.ImplementationDate;
            this.TargetGoLiveDate = this.projectViewModel == null ? default(DateTime?) : this.projectViewModel.Project.GoLiveDate;
            this.PSAProjectNumber = this.projectViewModel == null ? string.Empty : this.projectViewModel.Project.PSAProjectNumber;

            // Takes the first stored address of each type; the view model wraps the result of
            // Clone() rather than the stored Address, and a missing address becomes a new empty
            // Address of that type.
            Address billingAddress = this.projectViewModel != null ? this.projectViewModel.Project.Customer.Addresses.Where(address => address.Type == Address.AddressType.Billing).FirstOrDefault() : null;
            this.BillingAdress = billingAddress != null ? new AddressViewModel(billingAddress.Clone()) : new AddressViewModel(new Address { Type = Address.AddressType.Billing });

            Address shippingAddress = this.projectViewModel != null ? this.projectViewModel.Project.Customer.Addresses.Where(address => address.Type == Address.AddressType.Shipping).FirstOrDefault() : null;
            // The shipping address is loaded the same way, defaulting to an empty Shipping
            // address.
            this.ShippingAdress = shippingAddress != null ? new AddressViewModel(shippingAddress.Clone()) : new AddressViewModel(new Address { Type = Address.AddressType.Shipping });

            // Deletions from the previous session are forgotten, since they can no longer be
            // restored into this project.
            this.ListOfContactsToBeReverted.Clear();
            // For an existing project this is the same collection the project stores, not a copy,
            // so every addition or removal is visible in the project at once until Cancel undoes
            // it.
            this.Contacts = this.projectViewModel == null ? new System.Collections.ObjectModel.ObservableCollection<Contact>() : this.projectViewModel.Project.Customer.Contacts;

            // Snapshot of the contact GUIDs as loaded; Cancel treats any contact whose GUID is not
            // here as newly added and removes it.
            this.lastSavedContactGUIDs = new Collection<string>();
            this.Contacts.ToList().ForEach(contact => this.lastSavedContactGUIDs.Add(contact.GUID));

            this.Notes = this.projectViewModel == null ? string.Empty : this.projectViewModel.Project.Notes;
            // Raised explicitly because ProjectSize has no setter and depends on the list's
            // current selection.
            this.OnPropertyChanged("ProjectSize");
        }
        
        /// <summary>
        /// Refresh project size.
        /// </summary>
        private void RefreshProjectSize()
        {
            // Only re-raises the notification; the size text itself is rebuilt in the ProjectSize
            // getter.
            this.OnPropertyChanged("ProjectSize");           
        }
        
        /// <summary>
        /// Show or hide controls based on the operation mode.
        /// </summary>
        private void ShowHideControls()
        {
            // In add mode Apply/Revert is visible from the start and the details tab is selected;
            // in edit mode it stays collapsed until a change is recorded.
            if (this.IsAddProject == true)
            {
                this.AddEditButtonText = "Save";
                this.CancelRevertButtonText = "Cancel";
                this.IsSelectedTab = true;
                this.IsApplyRevertButtonVisible = Visibility.Visible;
            }
            else
            {
                this.AddEditButtonText = "Apply";
                this.CancelRevertButtonText = "Revert";
                this.IsApplyRevertButtonVisible = Visibility.Collapsed;
            }

            // The form is editable in both modes; IsReadOnly follows and is announced on the next
            // line.
            this.IsEnabled = true;
            this.OnPropertyChanged("IsReadOnly");
            this.DeleteColumnWidth = "Auto";

            // Only contractors and employees see the fields bound to IsEmployeeOrContractor; every
            // other user type gets Collapsed.
            bool isEmployeeOrContractor = LoginUtil.Instance.User.Type == User.UserType.Contractor ||
                                          LoginUtil.Instance.User.Type == User.UserType.Employee;

            this.IsEmployeeOrContractor = isEmployeeOrContractor ? Visibility.Visible : Visibility.Collapsed;
        }

        /// <summary>
        /// Fousing Project Name TextBox.
        /// </summary>
        private void FousProjectNameTextBox()
        {
            // Requires the main window's content to be a MyPortfolioView; with any other content
            // the as-cast gives null and the property access throws.
            AddProjectView addProjectView = (Application.Current.MainWindow.Content as MyPortfolioView).AddProjectView;
            FocusManager.SetFocusedElement(Application.Current.MainWindow, addProjectView.txtProjectName);
        }

        /// <summary>
        /// Attaching command to property
        /// </summary>
        private void AttachCommands()
        {
            // AddEditButtonPressed receives the command parameter as its isSelected flag; the
            // other commands take the handlers bound here.
            this.AddEditButtonCommand = new ComposableCommand(this.AddEditButtonPressed);
            this.CancelButtonCommand = new ComposableCommand(this.CancelButtonPressed);
            this.OpenAddContactDialogCommand = new ComposableCommand(this.OpenAddContactDialog);
            this.DeleteContactCommand = new ComposableCommand(this.DeleteContact);
            this.DoubleClickRowCommand = new ComposableCommand(this.DoubleClickContactRow);
        }

        /// <summary>
        /// Open Add/Edit dialog with same instance for different projects.
        /// </summary>
        /// <param name="param">param</param>
        private void OpenProjectDetails(object param)
        {
            // Every call starts in edit mode; only a bool payload can switch it to add mode.
            this.IsAddProject = false;
            if (param != null)
            {
                // A ProjectViewModel payload selects that project for editing; a null payload
                // keeps the current projectViewModel and reloads from it in edit mode.
                if (param is ProjectViewModel)
                {
                    this.projectViewModel = (ProjectViewModel)param;
                    // Links the project back to this form so the project view model can reach it.
                    this.projectViewModel.AddProjectViewModel = this;
                }
                else 
                {
                    this.projectViewModel = null;
                    // Any other non-null payload is cast to bool, so a payload of another type
                    // throws an InvalidCastException; true means a new project, false means no
                    // project.
                    this.IsAddProject = (bool)param;
                }
            }

            // Reloads every field from projectViewModel and resets the mode-dependent captions and
            // visibility.
            this.CheckModeAssignValuesAndShowControls();
            // Hidden only when there is no project and no add in progress, for example after a
            // false payload or a null payload while nothing was loaded.
            this.IsProjectViewVisible = this.projectViewModel == null && this.IsAddProject == false ? Visibility.Hidden : Visibility.Visible;            
        }

        /// <summary>
        /// Triggered when any data entry changes.
        /// </summary>
        private void CanAddProject()
        {
            // Only raises notifications; the Error and IsValid getters recompute the rules each
            // time they are read.
            this.OnPropertyChanged("Error");
            this.OnPropertyChanged("IsValid");
        }

        /// <summary>
        /// Shows ApplyRevert button if there is data entry change.
        /// </summary>
        /// <param name="propertyName">Property Name</param>
        /// <param name="first">changed value</param>
        /// <param name="second">original value</param>
        private void ShowApplyRevertButton(string propertyName, string first, string second)
        {
            // A null new value is ignored entirely, so it neither records nor removes a change.
            if (first != null)
            {
                // A null original is treated as an empty string, so clearing a field whose stored
                // value was null counts as unchanged.
                if (string.IsNullOrEmpty(second))
                {
                    second = string.Empty;
                }

                // The comparison is ordinal and case-sensitive: stored "Acme" against new "acme"
                // is recorded as a change, while typing back "Acme" removes it again.
                if (!first.Equals(second))
                {
                    this.MarkProjectAsChanged(propertyName, first);
                }
                else
                {
                    this.MarkProjectAsUnChanged(propertyName);
                }
            }
        }

        /// <summary>
        /// Marking the project as Changed, when a project is being edited.
        /// </summary>
        /// <param name="propertyName">propertyName</param>
        /// <param name="propertyValue">propertyValue</param>
        public void MarkProjectAsChanged(string propertyName, string propertyValue)
        {
            // Any recorded change shows the Apply/Revert buttons at once, even in add mode where
            // they are already visible.
            this.IsApplyRevertButtonVisible = Visibility.Visible;
            // The outer key is this form instance; the inner dictionary maps a property key such
            // as Name to its latest unsaved value.
            if (!this.projectsListViewModel.ChangedFields.ContainsKey(this))
            {
                this.projectsListViewModel.ChangedFields.Add(this, new Dictionary<string, string>());
            }

            Dictionary<string, string> ap = this.projectsListViewModel.ChangedFields[this];
            if (!ap.ContainsKey(propertyName))
            {
                ap.Add(propertyName, propertyValue);
            }
            else
            {
                // A repeated edit of the same property overwrites its value, so each property has
                // at most one entry.
                ap[propertyName] = propertyValue;
            }
        }

        /// <summary>
        /// Marking the project as unchanged, when the data entry change is reverted to original.
        /// </summary>
        /// <param name="propertyName">Property Name</param>
        public void MarkProjectAsUnChanged(string propertyName)
        {
            // Callers pass an empty key only to recompute visibility, since no property is ever
            // recorded under that key.
            if (this.projectsListViewModel.ChangedFields.ContainsKey(this))
            {
                Dictionary<string, string> ap = this.projectsListViewModel.ChangedFields[this];
                if (ap.ContainsKey(propertyName))
                {
                    ap.Remove(propertyName);
                }
            }

            // Looks only at the first form's entry in the shared dictionary: Hidden when there is
            // no entry or that entry holds no properties, otherwise Visible. Hidden still reserves
            // layout space, unlike the Collapsed used by ShowHideControls.
            this.IsApplyRevertButtonVisible = this.projectsListViewModel.ChangedFields.Count <= 0 || this.projectsListViewModel.ChangedFields.ElementAt(0).Value.Count <= 0 ? Visibility.Hidden : Visibility.Visible;
        }
        
        #region Implementation of ICommand for Save/Cancel
        
        /// <summary>
        /// Custom validation.
        /// Save button click.
        /// </summary>
        /// <param name="isSelected">isSelected</param>
        public void AddEditButtonPressed(object isSelected)
        {
            // Decides whether the opportunity metric is logged after the add or edit below.
            bool isOppotunityIDChanged = false;

            // A new Project is built from the form values on every press; the stored project is
            // never edited field by field here.
            Project project = new Project
            {
                Name = this.Name,
                CustomerName = this.BusinessName,
                Customer = this.BindCustomerDetails(),
                OpportunityID = this.OpportunityID,
                SalesOrderNumber = this.SalesOrderNumber,
                ImplementationDate = this.TargetImplementationDate,
                GoLiveDate = this.TargetGoLiveDate,
                PSAProjectNumber = this.PSAProjectNumber,
                Notes = this.Notes
            };

            if (this.IsAddProject)
            {
                // For a new project, any non-empty opportunity ID counts as a change.
                isOppotunityIDChanged = !string.IsNullOrEmpty(project.OpportunityID);           
                // The command parameter must have a text form that bool.Parse accepts, such as
                // "True" or "False"; a null parameter throws.
                this.AddButtonPressed(project, bool.Parse(isSelected.ToString()));
            }
            else
            {
                // Carrying the GUID lets the duplicate-name check skip this same project and lets
                // EditButtonPressed find the list entry to update.
                project.GUID = this.GUID;
                Project existingProject = null;
                
                ICollection<Project> projects = this.projectsListViewModel.ProjectsRepository.Projects;

                // Matches the stored project with this GUID only when the new opportunity ID is
                // non-empty and differs from the stored one, ignoring case. Stored "OPP-1" against
                // new "opp-1" does not match; new "OPP-2" does; an empty new ID never does.
                // SingleOrDefault throws if two stored projects share the GUID.
                existingProject = projects.Where(p => p.GUID == this.GUID && !string.IsNullOrEmpty(project.OpportunityID) && !string.Equals(p.OpportunityID, project.OpportunityID, StringComparison.CurrentCultureIgnoreCase)).SingleOrDefault();

                // A match means the opportunity ID was changed to another non-empty value.
                isOppotunityIDChanged = existingProject == null ? false : true;
                this.EditButtonPressed(project, bool.Parse(isSelected.ToString()));
            }
            
            // Logged only when the opportunity comparison above matched and no other project
            // holds the saved name, so a save rejected as a duplicate logs nothing.
            if (isOppotunityIDChanged && !this.projectsListViewModel.Projects.Any(pr => string.Compare(pr.Project.Name.ToLower(), project.Name.ToLower()) == 0 && pr.Project.GUID != project.GUID))
            {
                // Logged with code 601 and a text made of the project GUID, an underscore and the
                // opportunity ID.
                SynergyMetricsLog.Instance.Log(ModCommon.IdSynergyApp, (int)MetricCode.OpportunityCreated, 0, project.GUID + "_" + project.OpportunityID);
            }             
        }

        /// <summary>
        /// Bind Customer Details.
        /// </summary>
        /// <returns>Customer object</returns>
        private Customer BindCustomerDetails()
        {
            // Contacts is passed as the same collection the form shows, so the new customer shares
            // it with the form and, when editing, with the stored project.
            Customer customer = new Customer
            {
                BusinessURL = this.BusinessURL,
                BusinessIndustry = this.BusinessIndustry,
                StockTickerSymbol = this.StockTickerSymbol,
                Addresses = this.BindAddresses(),
                Contacts = this.Contacts
            };

            return customer;
        }

        /// <summary>
        /// Bind Addresses.
        /// </summary>
        /// <returns>List of Address</returns>
        private ObservableCollection<Address> BindAddresses()
        {
            // Always holds exactly two addresses, billing first and shipping second, even when
            // both are empty; these are the Address objects inside the address view models.
            return new ObservableCollection<Address>
                {
                    this.BillingAdress.Address,
                    this.ShippingAdress.Address
                };
        }
        
        /// <summary>
        /// Adds the Project to projects List.
        /// </summary>
        /// <param name="project">The to be added Project object.</param>
        /// <param name="isSelected">Is Selected.</param>
        private void AddButtonPressed(Project project, bool isSelected)
        {
            // On a duplicate name nothing is saved, the dialog stays open and the focus returns to
            // the name box.
            if (!this.CheckProjectNameExist(project))
            {
                // Runs before the Clear below, so the visibility it computes still reflects the
                // pending entries; closing or reloading the form sets it again.
                this.MarkProjectAsUnChanged(string.Empty);
                this.projectsListViewModel.ChangedFields.Clear();
                
                ProjectViewModel projectViewModel = new ProjectViewModel(project, this.pluginCollector, this.projectsListViewModel);
                // The command flag decides both whether the new project is selected and whether it
                // is expanded.
                projectViewModel.IsSelected = isSelected;
                projectViewModel.IsExpanded = isSelected;

                // The project is added to the view list and to the repository, then becomes the
                // list's selected project.
                this.projectsListViewModel.AddProjectViewModel(projectViewModel);
                this.projectsListViewModel.ProjectsRepository.Add(project);
                this.projectsListViewModel.SelectedProjectView = projectViewModel;
                // Logged with code 201 and the new project's GUID once the project is in the list.
                SynergyMetricsLog.Instance.Log(ModCommon.IdSynergyApp, (int)MetricCode.SolutionCreated, 0, project.GUID);
                
                ////To close the Add Project Dialog.
                this.CloseAddProjectDialogBox();
                
                // Sent after closing, so listeners see the project count including the new
                // project.
                Mediator.Instance.NotifyColleagues(ViewModelMessages.ProjectCountChanged, null);
            }
        }

        /// <summary>
        /// Edits an existing Project.
        /// </summary>
        /// <param name="project">The modified Project</param>
        /// <param name="isSelected">Is Selected.</param>		
        private void EditButtonPressed(Project project, bool isSelected)
        {
            // The duplicate check skips this project's own GUID, so changing only the letter case
            // of its name is allowed.
            if (!this.CheckProjectNameExist(project))
            {
                this.MarkProjectAsUnChanged(string.Empty);
                this.projectsListViewModel.ChangedFields.Clear();
                
                // The project must still be in the list under this GUID; otherwise this is null
                // and the next line throws.
                ProjectViewModel originalProjectViewModel = this.projectsListViewModel.Projects.Where(p => p.GUID == project.GUID).FirstOrDefault();

                // Must run before Update, while the entry still has the old name. Renaming "Alpha"
                // to "Beta" moves the folder Alpha under the attachments path to Beta.
                this.RenameAttachmentDirectory(originalProjectViewModel.Name, project.Name);
                // The stored entry takes its values from a view model freshly built around the new
                // Project; the attachments path is passed along with it.
                originalProjectViewModel.Update(new ProjectViewModel(project, this.pluginCollector, this.projectsListViewModel), this.myPortfolioAttachmentsFolderPath);
                originalProjectViewModel.IsSelected = isSelected;
                // Retaking the GUID snapshot makes the contacts saved now count as saved for a
                // later Cancel.
                this.lastSavedContactGUIDs.Clear();
                this.Contacts.ToList().ForEach(contact => this.lastSavedContactGUIDs.Add(contact.GUID));               
                // Persisting goes through the list view model after the entry has been updated.
                this.projectsListViewModel.PersistAll();
                
                this.CloseAddProjectDialogBox();
            }
        }

        /// <summary>
        /// Close Add Project dialog and reset all the data
        /// </summary>
        public void CancelButtonPressed()
        {
            // All pending field changes are dropped; field values themselves are not reset here
            // and come back when the project is loaded again.
            this.projectsListViewModel.ChangedFields.Clear();
            // ToList copies the contacts first, so removing from Contacts while looping is
            // allowed. With a saved snapshot {A, B} and current contacts {A, B, C}, C is removed.
            this.Contacts.ToList().ForEach(contact =>
                                            {
                                                if (!this.lastSavedContactGUIDs.Contains(contact.GUID))
                                                {
                                                    this.Contacts.Remove(contact);
                                                }
                                            });
            // Each remembered contact whose GUID is still present replaces that entry at the same
            // index; a missing one is appended, so deleting A from {A, B} and cancelling gives {B,
            // A}.
            this.ListOfContactsToBeReverted.ToList().ForEach(ct =>
                                                {
                                                                Contact contact = this.Contacts.Where(c => c.GUID == ct.GUID).FirstOrDefault();
                                                                if (contact != null)
                                                                {
                                                                    int indexOfContact = this.Contacts.IndexOf(contact);
                                                                    if (indexOfContact != -1)
                                                                    {
                                                                        this.Contacts.RemoveAt(indexOfContact);
                                                                        this.Contacts.Insert(indexOfContact, ct);
                                                                    }
                                                                }
                                                                else
                                                                {
                                                                    this.Contacts.Add(ct);
                                                                }
                                                });

            // Closing may reload the form through ShowProjectDetail, which restores the field
            // values from the stored project.
            this.CloseAddProjectDialogBox();
            // ChangedFields was cleared above, so this normally ends with the Apply/Revert buttons
            // Hidden.
            this.MarkProjectAsUnChanged(string.Empty);
        }

        /// <summary>
        /// Raise Close Dialog Event to close the Add Project view.
        /// </summary>
        private void CloseAddProjectDialogBox()
        {
            // A host dialog sets CloseDialogBox; without one the form lives in the main view and
            // is refreshed instead of closed.
            if (this.CloseDialogBox != null)
            {
                this.CloseDialogBox.Execute(null);
            }
            else
            {
                // Re-sends the clicked project, or null if none is clicked, which makes
                // OpenProjectDetails reload this form from stored data in edit mode.
                ProjectViewModel projectViewModel = this.projectsListViewModel.Projects.Where(p => p.IsClicked == true).FirstOrDefault();
                Mediator.Instance.NotifyColleagues(ViewModelMessages.ShowProjectDetail, projectViewModel);
            }
        }

        /// <summary>
        /// Check whether Project name exist
        /// </summary>
        /// <param name="project">project</param>
        /// <returns>boolean value</returns>
        private bool CheckProjectNameExist(Project project)
        {
            // Names are compared after lower-casing and the project with the same GUID is skipped.
            // An existing "Alpha" makes a new "ALPHA" a duplicate, while that same project may be
            // renamed to "alpha".
            ProjectViewModel p =
                this.projectsListViewModel.Projects.Where(
                    pr => string.Compare(pr.Project.Name.ToLower(), project.Name.ToLower()) == 0 && pr.Project.GUID != project.GUID).FirstOrDefault();
            if (p != null)
            {
                // Warns with the resource message; the caller then returns without saving.
                MessageBox.Show(Resources.ProjectNameExistMsg, Resources.ProjectNameExistMsgBoxHeading, MessageBoxButton.OK, MessageBoxImage.Hand);
                this.FousProjectNameTextBox();
                // True means a duplicate exists and the caller must not save.
                return true;
            }
            else
            {
                return false;
            }
        }
        #endregion

        /// <summary>
        /// Renames the directory of Project, which is the parent of the Attachments directory
        /// </summary>
        /// <param name="oldProjectName">original project name</param>
        /// <param name="newProjectName">new project name</param>
        private void RenameAttachmentDirectory(string oldProjectName, string newProjectName)
        {          
            // Each project's attachment folder is named after the project and sits directly under
            // the attachments path, so a rename must follow every name change.
            string productDirectoryPath = Path.Combine(this.myPortfolioAttachmentsFolderPath, oldProjectName);
            string newProductDirectoryPath = Path.Combine(this.myPortfolioAttachmentsFolderPath, newProjectName);

            try
            {
                // Nothing happens when the project has no folder yet.
                if (Directory.Exists(productDirectoryPath))
                {
                    // Any exception, such as one thrown because the target folder already exists,
                    // is caught below and ignored, so the save continues and the old folder keeps
                    // its name.
                    Directory.Move(productDirectoryPath, newProductDirectoryPath);
                }
            }
            catch (Exception)
            {
            }
        }

        #region Contacts

        /// <summary>
        /// Open Dialog Box To Add Contact.
        /// </summary>        
        private void OpenAddContactDialog()
        {
            AddCustomerView addCustomerView = new AddCustomerView();
            // The contact dialog receives the live Contacts collection and no contact, so the new
            // contact goes straight into the form's list.
            AddCustomerViewModel addCustomerViewModel = new AddCustomerViewModel(this.Contacts, null, this.projectsListViewModel.ProjectsRepository);
            addCustomerViewModel.AddProjectViewModel = this;
            // Both the contact view model and its address view model get a reference back to this
            // form.
            addCustomerViewModel.CustomerAddressViewModel.AddProjectViewModel = this;

            ////Launch Dialog Box to enter customer details.
            DialogBox addContactDialogBox = new DialogBox();
            FocusManager.SetFocusedElement(addCustomerView, addCustomerView.txtFirstName);
            // Lets the contact view model close its own dialog.
            addCustomerViewModel.CloseDialogBox = new ComposableCommand(addContactDialogBox.Close);          
            addCustomerView.DataContext = addCustomerViewModel;
            // Shown over the main window with the new contact's view as content.
            addContactDialogBox.Show(addCustomerView, "Add Customer Contact", GaldaLor.Synergy.Resources.FrameworkIcons.AddProject32X32, Application.Current.MainWindow, false);
            // Once Show returns, a contact count different from the saved snapshot is recorded
            // under ContactCount; going from two saved contacts to three records "3".
            if (this.Contacts.Count != this.lastSavedContactGUIDs.Count)
            {
                this.MarkProjectAsChanged("ContactCount", this.Contacts.Count.ToString());
            }
        }

        /// <summary>
        /// Method to Delete the Contact.
        /// </summary>
        /// <param name="obj">Contact to delete</param>
        private void DeleteContact(object obj)
        {
            // The parameter must be a Contact; anything else gives null and building the
            // confirmation text throws.
            Contact contact = obj as Contact;
            MessageBoxResult deleteConfirmation = MessageBox.Show(Application.Current.MainWindow, string.Format(Resources.DeleteContactConfirmationMsg, contact.Name), Resources.DeleteContactConfirmationMsgHeading, MessageBoxButton.YesNo);
            if (deleteConfirmation == MessageBoxResult.Yes)
            {
                // Each deleted contact is remembered once so Cancel can put it back.
                if (!this.ListOfContactsToBeReverted.Contains(contact))
                {
                    this.ListOfContactsToBeReverted.Add(contact);
                }

                // Removing from the live collection also removes the contact from the stored
                // project's own list.
                this.Contacts.Remove(contact);
                // Always recorded as a change, even when the count is back to the saved count
                // after adding one contact and then deleting one.
                this.MarkProjectAsChanged("ContactCount", this.Contacts.Count.ToString());
            }
        }

        /// <summary>
        /// Mouse double click to edit Contact.
        /// </summary>
        private void DoubleClickContactRow()
        {
            // A double click with no selected row does nothing.
            if (this.SelectedContact == null)
            {
                return;
            }

            AddCustomerView addCustomerView = new AddCustomerView();
            // Passing the selected contact makes the dialog edit it within the same live
            // collection; no change is recorded here after it closes.
            AddCustomerViewModel addCustomerViewModel = new AddCustomerViewModel(this.Contacts, this.SelectedContact, this.projectsListViewModel.ProjectsRepository);
            addCustomerViewModel.AddProjectViewModel = this;
            addCustomerViewModel.CustomerAddressViewModel.AddProjectViewModel = this;
            DialogBox addContactDialogBox = new DialogBox();
            FocusManager.SetFocusedElement(addCustomerView, addCustomerView.txtFirstName);
            addCustomerViewModel.CloseDialogBox = new ComposableCommand(addContactDialogBox.Close);
            addCustomerView.DataContext = addCustomerViewModel;
            // The dialog setup matches OpenAddContactDialog except for the contact passed in and
            // the title.
            addContactDialogBox.Show(addCustomerView, "Edit Customer Contact", GaldaLor.Synergy.Resources.FrameworkIcons.AddProject32X32, Application.Current.MainWindow, false);
        }

        /// <summary>
        /// Copy Billing Address To Shipping Address.
        /// </summary>
        public void CopyBillingAddressToShippingAddress()
        {
            // Copies the six address fields one by one through the shipping view model's
            // properties; the shipping address keeps its own type, and later billing edits are not
            // copied.
            this.ShippingAdress.StreetAddress1 = this.BillingAdress.StreetAddress1;
            this.ShippingAdress.StreetAddress2 = this.BillingAdress.StreetAddress2;
            this.ShippingAdress.City = this.BillingAdress.City;
            this.ShippingAdress.State = this.BillingAdress.State;
            this.ShippingAdress.Country = this.BillingAdress.Country;
            this.ShippingAdress.PostalCode = this.BillingAdress.PostalCode;
        }

        #endregion
    }
}
