/*
 * Backs the add/edit contact dialog. The constructor picks Add mode when no contact is passed and
 * Edit mode otherwise, then fills the fields and wires the commands. In Edit mode the dialog works
 * on Clone() results of the contact's emails, phones and customer address. Saving builds a new
 * Contact from the dialog state and either appends it to the shared Contacts collection or puts it
 * in the original's place. When an edit differs from the original, the original object goes into
 * the parent AddProjectViewModel's revert list and the project is marked as changed.
 */
namespace GaldaLor.Synergy.MyPortfolio.Interface.ViewModel
{
    using GaldaLor.Synergy.Core.Aspects;
    using GaldaLor.Synergy.Core.Interfaces;
    using GaldaLor.Synergy.Core.ViewModelSupport;
    using GaldaLor.Synergy.MyPortfolio.Model;
    using GaldaLor.Synergy.MyPortfolio.Model.Saver;
    using System;
    using System.Collections.Generic;
    using System.Collections.ObjectModel;
    using System.ComponentModel;
    using System.ComponentModel.DataAnnotations;
    using System.Linq;
    using System.Text.RegularExpressions;
    using System.Windows;

    /// <summary>
    /// This is class is valid added Customer ViewModel
    /// </summary>
    [AutoNotifyPropertyChangedAttribute]
    public class AddCustomerViewModel : BaseViewModel, INotifyPropertyChanged, IHaveOnPropertyChangedMethod
    {
        #region private members

        /// <summary>
        /// Backing fields for the name properties. AssignValuesFromContact writes these directly,
        /// so loading a contact never goes through the setters and their CanAddCustomer call.
        /// </summary>
        private string firstname;
        private string lastname;
        private string title;
        // Private variable to maintain isStakeholderChecked
        private bool isStakeholderChecked;

        // Private variable to maintain StakeholderDisposition
        private string stakeholderDisposition;

        // Private variable to maintain Mode
        private ProjectsListViewModel.Mode mode;

        //Stakeholder types
        private string[] stakeHolderTypes = new string[] { "Unknown", "Advocate", "Neutral", "Against" };

        //ICommand references to save and cancel buttons
        private ComposableCommand saveEditButtonCommand, cancelButtonCommand, addEmailCommand, addPhoneCommand;

        //private member to change save/edit accordingly
        private bool isEnabled;

        //Private member to change to add contact button visiblity 
        private Visibility addContactButtonVisiblity;

        //Private member to maintain save/edit button text
        private string saveEditButtonText;

        #endregion private members

        #region public properties

        /// <summary>
        /// Property to access Project repository
        /// </summary>
        public IPersistProjects ProjectsRepository { get; private set; }

        /// <summary>
        /// Property to access Current Contact
        /// </summary>
        public Contact Contact { get; private set; }

        /// <summary>
        /// Property to access CustomerAddressViewModel
        /// </summary>
        public AddressViewModel CustomerAddressViewModel { get; set; }

        /// <summary>
        /// Property to access Contacts
        /// </summary>
        public ObservableCollection<Contact> Contacts { get; private set; }

        /// <summary>
        /// Property to access StakeHolders
        /// </summary>
        public ObservableCollection<string> StakeHolders { get; private set; }

        /// <summary>
        /// Property to access CustomerEmailViewModels
        /// </summary>
        public ObservableCollection<CustomerEmailViewModel> CustomerEmailViewModels { get; set; }

        /// <summary>
        /// Property to access CustomerPhoneViewModels
        /// </summary>
        public ObservableCollection<CustomerPhoneViewModel> CustomerPhoneViewModels { get; set; }

        /// <summary>
        /// Public Error method to inform user that there is an error at the type level.
        /// </summary>
        public override string Error
        {
            // Checks only FirstName, returning null when it is non-null and starts with a letter.
            // "Anna" gives null; "1Anna", "" and null all give "Error", because the pattern needs
            // at least one leading letter. LastName and Title are checked only by the indexer.
            get
            {
                if (this.FirstName != null)
                {
                    if (Regex.IsMatch(this.FirstName, "^[a-z].*", RegexOptions.IgnoreCase))
                    {
                        return null;
                    }
                    else
                    {
                        return "Error";
                    }
                }
                else
                {
                    return "Error";
                }
            }
        }

        /// <summary>
        /// Public indexer to get information about a particular property.
        /// </summary>
        public override string this[string propertyName]
        {
            // Returns an empty string when the property is valid and for any property name not
            // listed. Callers therefore test for emptiness rather than null.
            get
            {
                string returnStr = string.Empty;
                switch (propertyName)
                {
                    case "FirstName":
                        // FirstName is the only required field, so the empty check comes before
                        // the pattern check and gives its own message.
                        if (string.IsNullOrEmpty(this.FirstName))
                        {
                            returnStr = "First Name is required";
                        }
                        else if (!Regex.IsMatch(this.FirstName, "^[a-z].*", RegexOptions.IgnoreCase))
                        {
                            returnStr = "First Name should start with alphabet";
                        }

                        break;
                    case "LastName":
                        // LastName is optional. A blank value passes, and only a non-blank value
                        // must start with a letter: "O'Neil" passes while "3rd" gives the message.
                        if (!string.IsNullOrEmpty(this.LastName) && !Regex.IsMatch(this.LastName, "^[a-z].*", RegexOptions.IgnoreCase))
                        {
                            returnStr = "Last Name should start with alphabet";
                        }

                        break;
                    case "Title":
                        // Title follows the same optional rule as LastName, so "" passes and "2nd
                        // Engineer" fails.
                        if (!string.IsNullOrEmpty(this.Title) && !Regex.IsMatch(this.Title, "^[a-z].*", RegexOptions.IgnoreCase))
                        {
                            returnStr = "Title should start with alphabet";
                        }

                        break;
                }

                return returnStr;
            }
        }

        /// <summary>
        /// Gets or sets FirstName
        /// </summary>
        [Required(ErrorMessage = "First Name is required.")]
        public string FirstName
        {
            get
            {
                return this.firstname;
            }

            set
            {
                this.firstname = value;
                // Error and IsValid both depend on the name fields, so every name change reports
                // them as changed through IHaveOnPropertyChangedMethod.
                this.CanAddCustomer();
            }
        }

        /// <summary>
        /// Gets or sets LastName
        /// </summary>
        public string LastName
        {
            get
            {
                return this.lastname;
            }

            set
            {
                this.lastname = value;
                this.CanAddCustomer();
            }
        }

        /// <summary>
        /// Gets or sets Title
        /// </summary>
        public string Title
        {
            get
            {
                return this.title;
            }

            set
            {
                this.title = value;
                this.CanAddCustomer();
            }
        }

        /// <summary>
        /// Gets or sets StakeHolder
        /// </summary>
        public string StakeHolder
        {
            get
            {
                // A null or empty disposition, as set for a new contact, reads as the first entry
                // of stakeHolderTypes. A save therefore never stores an empty disposition.
                if (!string.IsNullOrEmpty(this.stakeholderDisposition))
                {
                    return this.stakeholderDisposition;
                }
                else
                {
                    return this.stakeHolderTypes[0];
                }
            }

            set
            {
                this.stakeholderDisposition = value;
            }
        }

        /// <summary>
        /// Gets or sets a value indicating whether StakeholderChecked
        /// </summary>
        public bool StakeholderChecked
        {
            get
            {
                return this.isStakeholderChecked;
            }

            set
            {
                this.isStakeholderChecked = value;
            }
        }

        /// <summary>
        /// Gets or sets Mode
        /// </summary>
        public ProjectsListViewModel.Mode Mode
        {
            get
            {
                return this.mode;
            }

            set
            {
                this.mode = value;
            }
        }

        /// <summary>
        /// Property to return true if all the properties in this view model valid
        /// </summary>
        public override bool IsValid
        {
            get
            {
                // Counts the email view models whose Error is non-empty. One badly formed email
                // makes the dialog invalid even when the name is correct.
                int emailsError = this.CustomerEmailViewModels.Where(cevm => !string.IsNullOrEmpty(cevm.Error)).Count();
                // Error returns null when valid, so IsNullOrEmpty is the test. Phones and the
                // address take no part in validity.
                return string.IsNullOrEmpty(this.Error) && emailsError == 0;
            }
        }

        /// <summary>
        /// Close region box close command bound to "X" button on dialog box
        /// </summary>
        public ComposableCommand CloseDialogBox { get; set; }

        /// <summary>
        /// Gets or sets Save Edit Button Command
        /// </summary>
        public ComposableCommand SaveEditButtonCommand
        {
            get
            {
                return this.saveEditButtonCommand;
            }

            private set
            {
                this.saveEditButtonCommand = value;
            }
        }

        /// <summary>
        /// Gets or sets Cancel Button Command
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
        /// Gets or sets Add Email Command
        /// </summary>
        public ComposableCommand AddEmailCommand
        {
            get
            {
                return this.addEmailCommand;
            }

            private set
            {
                this.addEmailCommand = value;
            }
        }

        /// <summary>
        /// Gets or sets Add Phone Command
        /// </summary>
        public ComposableCommand AddPhoneCommand
        {
            get
            {
                return this.addPhoneCommand;
            }

            private set
            {
                this.addPhoneCommand = value;
            }
        }

        /// <summary>
        /// Property to enable disable button command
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
        /// Property to show or hide the add contact button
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
        /// Property to maintain the save/edit button text
        /// </summary>
        public string SaveEditButtonText
        {
            get
            {
                return this.saveEditButtonText;
            }

            set
            {
                this.saveEditButtonText = value;
            }
        }
        #endregion pubic properties

        #region internal properties

        /// <summary>
        /// Gets or sets AddProjectViewModel - Reference to parent viewmodel
        /// </summary>
        internal AddProjectViewModel AddProjectViewModel { get; set; }

        #endregion internal properties

        #region constructor

        /// <summary>
        /// This is a constructor
        /// </summary>
        /// <param name="contacts">Contacts list</param>
        /// <param name="contact">Contact to edit</param>
        /// <param name="projectsRepository">Projects repository</param>
        public AddCustomerViewModel(ObservableCollection<Contact> contacts, Contact contact, IPersistProjects projectsRepository)
        {
            // The collection is the project's own contact list, not a copy. Saving adds to or
            // replaces items in it directly.
            this.Contacts = contacts;
            this.Contact = contact;
            this.ProjectsRepository = projectsRepository;
            // Must run after Contact is assigned, because the mode and every initial value are
            // derived from whether Contact is null.
            this.CheckModeAssignValuesAndShowControls();
        }

        #endregion constructor

        #region private methods

        private void CheckModeAssignValuesAndShowControls()
        {
            // The mode is fixed here once. SaveEditButtonPressed later relies on it to choose
            // between appending and replacing.
            this.mode = this.Contact == null ? ProjectsListViewModel.Mode.Add : ProjectsListViewModel.Mode.Edit;
            this.ShowHideControls();
            // Runs before AttachCommands, so the email, phone and address view models exist before
            // any command can touch them.
            this.AssignValuesFromContact();
            this.AttachCommands();
        }

        private void AssignValuesFromContact()
        {
            // Writes fields rather than properties, so no change notification is raised while
            // loading. A new contact starts with empty strings rather than null.
            this.firstname = this.Contact == null ? string.Empty : this.Contact.FirstName;
            this.lastname = this.Contact == null ? string.Empty : this.Contact.LastName;
            this.title = this.Contact == null ? string.Empty : this.Contact.Title;
            this.StakeholderChecked = this.Contact == null ? false : this.Contact.IsStakeHolder;
            // An empty disposition here makes the StakeHolder getter fall back to the first entry
            // of stakeHolderTypes.
            this.stakeholderDisposition = this.Contact == null ? string.Empty : this.Contact.StakeHolderDisposition;
            // The selectable dispositions are built from stakeHolderTypes, so that array's first
            // entry is also the default.
            this.StakeHolders = new ObservableCollection<string>(this.stakeHolderTypes.ToList());

            if (this.Contact == null)
            {
                // A new contact starts with one blank email row and one blank phone row, so the
                // dialog always shows an input for each.
                this.CustomerEmailViewModels = new ObservableCollection<CustomerEmailViewModel>();
                this.CustomerEmailViewModels.Add(new CustomerEmailViewModel(this, new Email()));
                this.CustomerPhoneViewModels = new ObservableCollection<CustomerPhoneViewModel>();
                this.CustomerPhoneViewModels.Add(new CustomerPhoneViewModel(this, new Phone()));
            }
            else
            {
                // Each email is wrapped through Clone(), so the rows edit the cloned objects.
                // IsCustomerEmailsOrPhonesChanged later compares them with the contact's own
                // Emails by GUID.
                IEnumerable<CustomerEmailViewModel> customerEmailVM = this.Contact.Emails.Select(email => new CustomerEmailViewModel(this, email.Clone()));
                this.CustomerEmailViewModels = new ObservableCollection<CustomerEmailViewModel>(customerEmailVM);
                IEnumerable<CustomerPhoneViewModel> customerPhoneVM = this.Contact.Phones.Select(phone => new CustomerPhoneViewModel(this, phone.Clone()));
                this.CustomerPhoneViewModels = new ObservableCollection<CustomerPhoneViewModel>(customerPhoneVM);
            }

            Address addressType;
            // Only addresses of type Customer are considered, and the first of them is used for
            // editing.
            IEnumerable<Address> addressesRequired = this.Contact == null ? null : this.Contact.Addresses.Where(address => address.Type == Address.AddressType.Customer);
            // A new contact gets a fresh address already typed as Customer, so the saved contact's
            // single address keeps that type.
            addressType = this.Contact == null ? new Address()
            {
                Type = Address.AddressType.Customer
            } : addressesRequired.FirstOrDefault() ?? new Address()
            {
                Type = Address.AddressType.Customer
            };

            // Editing works on a clone of the address. SaveEditButtonPressed compares it with the
            // contact's first address using Equals.
            this.CustomerAddressViewModel = this.Contact == null ? new AddressViewModel(addressType) : new AddressViewModel(addressType.Clone());
            // The address checkbox is hidden, and the address is always editable in this dialog.
            this.CustomerAddressViewModel.AddressCheckBoxVisibility = Visibility.Collapsed;
            this.CustomerAddressViewModel.IsEditable = true;
        }

        private void ShowHideControls()
        {
            // Sets the same button text, enabled state and visibility in both Add and Edit mode.
            this.SaveEditButtonText = "OK";
            this.IsEnabled = true;
            this.AddContactButtonVisiblity = Visibility.Visible;
        }

        private void CanAddCustomer()
        {
            ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("Error");
            ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("IsValid");
        }

        /// <summary>
        /// This method is to attach all commands
        /// </summary>
        private void AttachCommands()
        {
            // Each command wraps a private handler. None of them has a can-execute condition, so
            // saving is reachable whatever IsValid reports.
            this.SaveEditButtonCommand = new ComposableCommand(this.SaveEditButtonPressed);
            this.CancelButtonCommand = new ComposableCommand(this.CancelButtonPressed);
            this.AddEmailCommand = new ComposableCommand(this.AddEmailButtonPressed);
            this.AddPhoneCommand = new ComposableCommand(this.AddPhoneButtonPressed);
        }

        private void SaveEditButtonPressed()
        {
            // A new Contact is always built, even in Edit mode. In Edit mode it replaces the
            // original in Contacts, and the original object remains available for reverting.
            Contact contactToAdd = new Contact()
            {
                FirstName = this.FirstName,
                LastName = this.LastName,
                Title = this.Title,
                IsStakeHolder = this.StakeholderChecked,
                StakeHolderDisposition = this.StakeHolder
            };

            // Prepare Emails to add contact
            ObservableCollection<Email> emailList = new ObservableCollection<Email>();
            // The saved contact takes the Email objects held by the rows, which in Edit mode are
            // the clones made when loading.
            this.CustomerEmailViewModels.ToList().ForEach(emailVM => emailList.Add(emailVM.Email));
            contactToAdd.Emails = emailList;

            // Prepare Phones to add contact
            ObservableCollection<Phone> phoneList = new ObservableCollection<Phone>();
            this.CustomerPhoneViewModels.ToList().ForEach(phoneVM => phoneList.Add(phoneVM.Phone));
            contactToAdd.Phones = phoneList;

            // Prepare CustomerAddress to add contact
            ObservableCollection<Address> customerAddress = new ObservableCollection<Address>();
            // The saved contact carries the address held by CustomerAddressViewModel first,
            // followed by the contact's other addresses.
            customerAddress.Add(this.CustomerAddressViewModel.Address);
            if (this.Contact != null)
            {
                Address editedAddress = this.Contact.Addresses.FirstOrDefault(address => address.Type == Address.AddressType.Customer);
                this.Contact.Addresses.Where(address => !object.ReferenceEquals(address, editedAddress)).ToList().ForEach(address => customerAddress.Add(address));
            }
            contactToAdd.Addresses = customerAddress;

            if (this.mode == ProjectsListViewModel.Mode.Add)
            {
                // Add mode only appends. Nothing is recorded for reverting and the project is not
                // marked as changed here.
                this.Contacts.Add(contactToAdd);
            }
            else
            {
                // Copies the GUID so the replacement keeps the identity of the contact being
                // edited.
                contactToAdd.GUID = this.Contact.GUID;

                // Check if there is any changes in the UI and generates an undo event.
                if (!this.Contact.Equals(contactToAdd) || this.IsCustomerEmailsOrPhonesChanged(contactToAdd) || !object.Equals(this.Contact.Addresses.FirstOrDefault(), contactToAdd.Addresses.FirstOrDefault()))
                {
                    // AddProjectViewModel must be assigned by the caller before an edit is saved,
                    // because this line dereferences it. The pre-edit object is what gets stored.
                    this.AddProjectViewModel.ListOfContactsToBeReverted.Add(this.Contact);
                    // Passes the current contact count, which an edit leaves unchanged, as the
                    // value for the ContactCount change.
                    this.AddProjectViewModel.MarkProjectAsChanged("ContactCount", this.Contacts.Count.ToString());
                }
                    
                // The replacement happens whether or not a change was detected. Looking up the
                // index first keeps the contact in the same position in the list.
                int selectedIndex = this.Contacts.IndexOf(this.Contact);

                this.Contacts.RemoveAt(selectedIndex);
                // Removing and then inserting at the same index keeps the order of Contacts.
                this.Contacts.Insert(selectedIndex, contactToAdd);
            }

            // Close Dialog box after save/edit successful
            this.CloseAddCustomerDialogBox();
        }

        private void CancelButtonPressed()
        {
            // Cancel only closes the dialog. Changes made on clones or in rows are dropped because
            // nothing is written to Contacts.
            this.CloseAddCustomerDialogBox();
        }

        private void AddEmailButtonPressed()
        {
            // Each added row starts with a new blank Email. It counts towards IsValid through its
            // Error like any other row.
            CustomerEmailViewModel customerEmailVM = new CustomerEmailViewModel(this, new Email());
            this.CustomerEmailViewModels.Add(customerEmailVM);
        }

        private void AddPhoneButtonPressed()
        {
            // Added phone rows start blank and are saved as they stand, since phones are not part
            // of IsValid.
            CustomerPhoneViewModel customerPhoneVM = new CustomerPhoneViewModel(this, new Phone());
            this.CustomerPhoneViewModels.Add(customerPhoneVM);
        }

        /// <summary>
        /// USed to call "X" button command to close the dialogbox
        /// </summary>
        private void CloseAddCustomerDialogBox()
        {
            // CloseDialogBox is assigned from outside the class. If it is never set, save and
            // cancel still run but the dialog stays open.
            if (this.CloseDialogBox != null)
            {
                this.CloseDialogBox.Execute(null);
            }
        }

        /// <summary>
        /// To check customer email and phone lists have changed or not
        /// </summary>
        /// <param name="contact">Contact object</param>
        /// <returns>true or false</returns>
        private bool IsCustomerEmailsOrPhonesChanged(Contact contact)
        {
            bool emailChanged = false;
            bool phoneChanged = false;

            // A different count decides the result without comparing items. For example, two
            // original emails against three edited ones returns true.
            if (this.Contact.Emails.Count != contact.Emails.Count)
            {
                emailChanged = true;
            }
            else
            {
                // With equal counts, each original email is paired by GUID with an email in the
                // edited contact and compared with Equals. Changing one address text in a
                // two-email list sets emailChanged.
                this.Contact.Emails.ToList().ForEach(email =>
                    {
                        Email viewEmail = contact.Emails.Where(vemail => vemail.GUID.Equals(email.GUID)).FirstOrDefault();

                        // An original email whose GUID has no match in the edited list is skipped
                        // by this loop.
                        if (viewEmail != null)
                        {
                            if (!email.Equals(viewEmail))
                            {
                                emailChanged = true;
                            }
                        }
                    });
            }

            // Phones follow the same rule as emails: a count difference first, then pairing by
            // GUID and comparing with Equals.
            if (this.Contact.Phones.Count != contact.Phones.Count)
            {
                phoneChanged = true;
            }
            else
            {
                this.Contact.Phones.ToList().ForEach(phone =>
                    {
                        // Rows added in the dialog have new Phone objects, so with equal counts
                        // only phones that existed before are compared.
                        Phone viewPhone = contact.Phones.Where(vphone => vphone.GUID.Equals(phone.GUID)).FirstOrDefault();

                        if (viewPhone != null)
                        {
                            if (!phone.Equals(viewPhone))
                            {
                                phoneChanged = true;
                            }
                        }
                    });
            }

            // If emails or phone has changed return true; Otherwise false
            return emailChanged || phoneChanged ? true : false;
        }
        #endregion private methods

        #region event raising
        /// <summary>
        /// Property change event as string
        /// </summary>
        public event PropertyChangedEventHandler PropertyChanged;

        /// <summary>
        /// Method to raise property changed event
        /// </summary>
        /// <param name="propertyName">String value of the property</param>
        public virtual void OnPropertyChanged(string propertyName)
        {

        }

        void IHaveOnPropertyChangedMethod.OnPropertyChanged(string propertyName)
        {
        }
        #endregion event raising
    }
}
