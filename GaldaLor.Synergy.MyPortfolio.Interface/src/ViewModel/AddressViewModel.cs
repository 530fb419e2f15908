/*
 * Wraps one address model so a form can edit its fields straight on the model. Every field setter
 * writes the new value into the model. For billing or shipping addresses it then looks up the
 * customer's saved address of the same type and reports the field to the owning project screen
 * model as changed or unchanged, under a key built from the type and the field. A check box asks
 * the user whether to copy billing to shipping, calls the owner to do it, and turns editing off
 * while the box stays ticked. AddProjectViewModel must be assigned before any billing or shipping
 * field or the check box is set, because those paths call into it.
 */
namespace GaldaLor.Synergy.MyPortfolio.Interface.ViewModel
{
    using System;
    using System.Windows;
    using GaldaLor.Synergy.MyPortfolio.Model;
    using GaldaLor.Synergy.Core.Aspects;
    using System.Linq;
    using System.ComponentModel;
    using GaldaLor.Synergy.Core.Interfaces;

    /// <summary>
    /// View Model class for Address.
    /// </summary>
    [AutoNotifyPropertyChanged]
    public class AddressViewModel:IHaveOnPropertyChangedMethod, INotifyPropertyChanged
    {
        #region Field
        /// <summary>
        /// The wrapped model that every field property reads and writes directly, so an edit
        /// reaches the model before any comparison runs.
        /// </summary>
        private Address address;
        /// <summary>
        /// Backing value for the copy check box; it stays true only after the user confirms the
        /// copy.
        /// </summary>
        private bool isChecked;
        private Visibility addressCheckBoxVisibility;
        /// <summary>
        /// Defaults to false, so the fields stay read-only until IsEditable is set or the box is
        /// unticked.
        /// </summary>
        private bool isEditable;
        #endregion

        #region Constructor
        /// <summary>
        /// Initializing a new instance of Address View Model.
        /// </summary>
        /// <param name="address">Model of a Address.</param>
        public AddressViewModel(Address address)
        {
            // The model is required, because every field getter and setter dereferences it.
            this.address = address;
        }
        #endregion

        #region Properties
        /// <summary>
        /// Gets or sets the StreetAddress1.
        /// </summary>
        public string StreetAddress1
        {
            get
            {
                return this.address.Street1;
            }

            set
            {
                this.address.Street1 = value;
                // Other address types only update the model, and no changed or unchanged tracking
                // happens for them.
                if (this.address.Type == Address.AddressType.Billing || this.address.Type == Address.AddressType.Shipping)
                {
                    // Takes the first customer address whose type matches this one. If there is no
                    // project view model or no match, the saved value is taken as empty, so any
                    // non-empty entry then counts as a change.
                    string savedValue = this.AddProjectViewModel.ProjectViewModel != null && this.AddProjectViewModel.ProjectViewModel.Project.Customer.Addresses.Where(
                                   (address) => address.Type == this.address.Type).FirstOrDefault() != null ?
                        this.AddProjectViewModel.ProjectViewModel.Project.Customer.Addresses.Where(
                                   (address) => address.Type == this.address.Type).FirstOrDefault().Street1 : string.Empty;
                    // The key is the enum name joined to the field name, for example
                    // "BillingStreet1" or "ShippingStreet1", so billing and shipping edits of the
                    // same field are tracked separately.
                    this.HideShowApplyRevertButton(this.address.Type + "Street1", this.address.Street1, savedValue);
                }
            }
        }

        /// <summary>
        /// Compares the value just written with the saved one and reports the result to the owning
        /// screen model under the given key.
        /// </summary>
        private void HideShowApplyRevertButton(string propertyName, string firstValue, string secondValue)
        {
            // Turns a null saved value into an empty string, so an empty entry matches a saved
            // value that is missing.
            if (string.IsNullOrEmpty(secondValue))
            {
                secondValue = string.Empty;
            }

            // string.Equals compares ordinally and is case-sensitive, so saved "Main St" against
            // entered "main st" counts as a change, and so does an added trailing space.
            if (!firstValue.Equals(secondValue))
            {
                // Passes the new value along with the key, so the owner knows what was entered.
                this.AddProjectViewModel.MarkProjectAsChanged(propertyName, firstValue);
            }
            else
            {
                // Typing the saved value back clears the key; for example "Oak" changed to "Elm"
                // and then back to "Oak" ends unchanged.
                this.AddProjectViewModel.MarkProjectAsUnChanged(propertyName);
            }
        }

        /// <summary>
        /// Gets or sets the StreetAddress2.
        /// </summary>
        public string StreetAddress2
        {
            get
            {
                return this.address.Street2;
            }

            set
            {
                this.address.Street2 = value;
                if (this.address.Type == Address.AddressType.Billing || this.address.Type == Address.AddressType.Shipping)
                {
                    // Same lookup and comparison as the first street line, here reading the saved
                    // second street line.
                    string savedValue = this.AddProjectViewModel.ProjectViewModel != null && this.AddProjectViewModel.ProjectViewModel.Project.Customer.Addresses.Where(
                        (address) => address.Type == this.address.Type).FirstOrDefault() != null ?
                        this.AddProjectViewModel.ProjectViewModel.Project.Customer.Addresses.Where(
                        (address) => address.Type == this.address.Type).FirstOrDefault().Street2 :
                        string.Empty;
                    this.HideShowApplyRevertButton(this.address.Type + "Street2", this.address.Street2, savedValue);
                }
            }
        }

        /// <summary>
        /// Gets or sets the City.
        /// </summary>
        public string City
        {
            get
            {
                return this.address.City;
            }

            set
            {
                this.address.City = value;
                if (this.address.Type == Address.AddressType.Billing || this.address.Type == Address.AddressType.Shipping)
                {
                    // Same lookup as the street lines, here comparing against the saved city.
                    string savedValue = this.AddProjectViewModel.ProjectViewModel != null && this.AddProjectViewModel.ProjectViewModel.Project.Customer.Addresses.Where(
                                   (address) => address.Type == this.address.Type).FirstOrDefault() != null ?
                        this.AddProjectViewModel.ProjectViewModel.Project.Customer.Addresses.Where(
                                   (address) => address.Type == this.address.Type).FirstOrDefault().City
                                   : string.Empty;
                    this.HideShowApplyRevertButton(this.address.Type + "City", this.address.City, savedValue);
                }
            }
        }

        /// <summary>
        /// Gets or sets the State.
        /// </summary>
        public string State
        {
            get
            {
                return this.address.State;
            }

            set
            {
                this.address.State = value;
                if (this.address.Type == Address.AddressType.Billing || this.address.Type == Address.AddressType.Shipping)
                {
                    // Same lookup, here comparing against the saved state.
                    string savedValue = this.AddProjectViewModel.ProjectViewModel != null && this.AddProjectViewModel.ProjectViewModel.Project.Customer.Addresses.Where(
                                 (address) => address.Type == this.address.Type).FirstOrDefault() != null ?
                        this.AddProjectViewModel.ProjectViewModel.Project.Customer.Addresses.Where(
                                 (address) => address.Type == this.address.Type).FirstOrDefault().State
                                 : string.Empty;
                    this.HideShowApplyRevertButton(this.address.Type + "State", this.address.State, savedValue);
                }
            }
        }

        /// <summary>
        /// Gets or sets the Country.
        /// </summary>
        public string Country
        {
            get
            {
                return this.address.Country;
            }

            set
            {
                this.address.Country = value;
                if (this.address.Type == Address.AddressType.Billing || this.address.Type == Address.AddressType.Shipping)
                {
                    // Same lookup, here comparing against the saved country.
                    string savedValue = this.AddProjectViewModel.ProjectViewModel != null && this.AddProjectViewModel.ProjectViewModel.Project.Customer.Addresses.Where(
                               (address) => address.Type == this.address.Type).FirstOrDefault() != null ?
                        this.AddProjectViewModel.ProjectViewModel.Project.Customer.Addresses.Where(
                               (address) => address.Type == this.address.Type).FirstOrDefault().Country
                               : string.Empty;
                    this.HideShowApplyRevertButton(this.address.Type + "Country", this.address.Country, savedValue);
                }
            }
        }

        /// <summary>
        /// Gets or sets the PostalCode.
        /// </summary>
        public string PostalCode
        {
            get
            {
                return this.address.PostalCode;
            }

            set
            {
                this.address.PostalCode = value;
                if (this.address.Type == Address.AddressType.Billing || this.address.Type == Address.AddressType.Shipping)
                {
                    // Same lookup, here comparing against the saved postal code; the comparison is
                    // textual, so "01234" and "1234" differ.
                    string savedValue = this.AddProjectViewModel.ProjectViewModel != null && this.AddProjectViewModel.ProjectViewModel.Project.Customer.Addresses.Where(
                        (address) => address.Type == this.address.Type).FirstOrDefault() != null ?
                        this.AddProjectViewModel.ProjectViewModel.Project.Customer.Addresses.Where(
                        (address) => address.Type == this.address.Type).FirstOrDefault().PostalCode
                        : string.Empty;
                    this.HideShowApplyRevertButton(this.address.Type + "PostalCode", this.address.PostalCode, savedValue);
                }
            }
        }
        #endregion

        #region ReadOnlyProperties
        /// <summary>
        /// Gets the Address model.
        /// </summary>
        /// <returns>Returns the Address model in read only mode.</returns>
        public Address Address
        {
            get
            {
                // Returns the wrapped model itself, so changes made through it skip the change
                // tracking in the field setters.
                return this.address;
            }
        }
        #endregion

        #region SettableProperties

        /// <summary>
        /// Gets or sets a value indicating whether Add Address window is checked.
        /// </summary>
        public bool IsChecked
        {
            get
            {
                return this.isChecked;
            }

            set
            {
                // The field is stored before the prompt, so while the dialog is open the getter
                // already reports true.
                this.isChecked = value;
                if (this.isChecked)
                {
                    // The modal dialog blocks this setter until the user answers. It appears every
                    // time the value is set to true, including when the value is set from code.
                    MessageBoxResult messageBoxResult = MessageBox.Show("Do you want to copy Billing Address to Shipping Address?",
                                                                        "Confirmation", MessageBoxButton.YesNo);
                    if (messageBoxResult == MessageBoxResult.No)
                    {
                        // Re-enters this setter with false, which shows no dialog and sets
                        // IsEditable to true; the return then skips the line below, which would
                        // otherwise make it false.
                        this.IsChecked = false;
                        return;
                    }
                    else
                    {
                        // Runs only on Yes; the line below then turns editing off.
                        this.AddProjectViewModel.CopyBillingAddressToShippingAddress();
                    }
                }

                // Uses the incoming value, so a confirmed tick makes the address read-only and
                // unticking makes it editable again.
                this.IsEditable = !value;
            }
        }

        /// <summary>
        /// Gets or sets addressCheckBoxVisibility.
        /// </summary>
        public Visibility AddressCheckBoxVisibility
        {
            get
            {
                return this.addressCheckBoxVisibility;
            }

            set
            {
                // Plain store with no side effects; it neither checks nor changes any other state.
                this.addressCheckBoxVisibility = value;
            }
        }

        /// <summary>
        /// Gets or sets a value indicating whether Address Editable.
        /// </summary>
        public bool IsEditable
        {
            get
            {
                return this.isEditable;
            }

            set
            {
                // Plain store; IsChecked also writes here, so the last of the two to be set
                // decides whether the address can be edited.
                this.isEditable = value;
            }
        }

        /// <summary>
        /// Gets or sets the AddProjectViewModel.
        /// </summary>
        internal AddProjectViewModel AddProjectViewModel { get; set; }
        #endregion

        #region Events

        /// <summary>
        /// PropertyChanged event.
        /// </summary>
        public event PropertyChangedEventHandler PropertyChanged;

        /// <summary>
        /// OnPropertyChanged method handler.
        /// </summary>
        /// <param name="propertyName">Name of the Property.</param>
        protected virtual void OnPropertyChanged(string propertyName)
        {
        }

        /// <summary>
        /// OnPropertyChanged method handler for the interface.
        /// </summary>
        /// <param name="propertyName">Name of the Property.</param>
        void IHaveOnPropertyChangedMethod.OnPropertyChanged(string propertyName)
        {
            // Forwards the interface call to the overridable method, which does nothing in this
            // class, so a derived class can react to change notices that arrive through the
            // interface.
            this.OnPropertyChanged(propertyName);
        }
        #endregion
    }
}
