/*
 * Wraps one Phone model for a customer edit form, writing the chosen type and the typed number
 * straight into that model. The parent AddCustomerViewModel supplies the editable flag that sets
 * the delete button's visibility. It also owns the CustomerPhoneViewModels collection that this
 * entry removes itself from after the user confirms in a message box.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GaldaLor.Synergy.MyPortfolio.Model;
using System.Collections.ObjectModel;
using GaldaLor.Synergy.Core.ViewModelSupport;
using GaldaLor.Synergy.MyPortfolio.Interface.Properties;
using System.Windows;
using GaldaLor.Synergy.Core.Interfaces;
using GaldaLor.Synergy.Core.Aspects;

namespace GaldaLor.Synergy.MyPortfolio.Interface.ViewModel
{
    [AutoNotifyPropertyChanged]
    public class CustomerPhoneViewModel
    {
        
        private Phone phone;
        /// <summary>
        /// Each name must match a Phone.PhoneType member, ignoring case, because the PhoneType
        /// setter parses it with Enum.Parse, which throws on an unknown name.
        /// </summary>
        string[] phoneTypes = { "Mobile", "Work", "Home", "Fax", "Other" };

        public CustomerPhoneViewModel(AddCustomerViewModel addCustomerViewModel, Phone phone)
        {
            this.AddCustomerViewModel = addCustomerViewModel;
            this.phone = phone;
            this.PhoneTypes = new ObservableCollection<String>(phoneTypes.ToList());
            this.DeleteCommand = new ComposableCommand(this.DeleteButtonPressed);
            // Runs only here, so AddCustomerViewModel must already be assigned; the button keeps
            // the state read at construction.
            ShowHideControls();
        }

        private void ShowHideControls()
        {
            this.DeletePhoneButtonVisiblity = this.AddCustomerViewModel.IsEnabled ? Visibility.Visible : Visibility.Collapsed;
        }

        public Phone Phone
        {
            get { return phone; }
        }

        public AddCustomerViewModel AddCustomerViewModel { get; private set; }
        public ObservableCollection<String> PhoneTypes { get; private set; }
        public String PhoneType { get
        {
            // Returns the enum member's name, so a phone of type Work yields "Work", which selects
            // that entry in PhoneTypes.
            if (!string.IsNullOrEmpty(phone.Type.ToString()))
                return phone.Type.ToString();

            return phoneTypes[0];
        }
        set
        {
            phone.Type = (Phone.PhoneType)Enum.Parse(typeof(Phone.PhoneType), value, true);
        } }
        public String PhoneNumber { get { return phone.Number; } set { phone.Number = value; } }
        public ComposableCommand DeleteCommand { get; private set; }
        public System.Windows.Visibility DeletePhoneButtonVisiblity { get; set; }

        private void DeleteButtonPressed()
        {
            string deleteMsg = string.IsNullOrEmpty(this.PhoneNumber) ? 
                Properties.Resources.DeletePhoneConfirmationMsgNoPhone :
                 string.Format(Properties.Resources.DeletePhoneConfirmationMsg, this.PhoneNumber);
            MessageBoxResult promptResult = MessageBox.Show(Application.Current.MainWindow, deleteMsg, Properties.Resources.DeletePhoneConfirmationMsgHeading, MessageBoxButton.YesNo);
            if (promptResult == MessageBoxResult.Yes)
            {
                // Only the view model leaves the parent list; answering No leaves everything
                // unchanged.
                this.AddCustomerViewModel.CustomerPhoneViewModels.Remove(this);
            }
        }
    }
}
