/*
 * Wraps one Email model object for a customer form, with EMailType and EmailAdress reading and
 * writing straight through to it. Every address change re-raises Error here and IsValid on the
 * owning AddCustomerViewModel. Error and the indexer both accept blank input and test non-blank
 * input against one pattern. Delete asks for confirmation and then removes this view model from
 * the owner's CustomerEmailViewModels.
 */
using System;
using System.Collections.ObjectModel;
using System.Linq;
using System.Windows;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Core.ViewModelSupport;
using System.Collections.Generic;
using GaldaLor.Synergy.MyPortfolio.Model;
using GaldaLor.Synergy.MyPortfolio.Interface.ViewModel;
using GaldaLor.Synergy.MyPortfolio.Interface.Properties;
using System.Text.RegularExpressions;
using System.ComponentModel.DataAnnotations;


namespace GaldaLor.Synergy.MyPortfolio.Interface.ViewModel
{
	[AutoNotifyPropertyChanged]
	public class CustomerEmailViewModel : BaseViewModel
	{
		#region Fields

		private const string EmailRegexPattern = "^(([^<>()[\\]\\\\.,;:\\s@\\\"]+(\\.[^<>()[\\]\\\\.,;:\\s@\\\"]+)*)|(\\\".+\\\"))@((\\[[0-9]{1,3}\\.[0-9]{1,3}\\.[0-9]{1,3}\\.[0-9]{1,3}\\])|(([a-zA-Z\\-0-9]+\\.)+[a-zA-Z]{2,}))$";

		/// <summary>
		/// EMailType's setter parses these strings into Email.EmailType case-insensitively, so they
		/// must match that enum's member names.
		/// </summary>
		string[] emailTypes = new string[] { "Work", "Home", "Other" };

		private Email email;

		#endregion Fields

		public CustomerEmailViewModel(AddCustomerViewModel addCustomerViewModel, Email email)
		{
			this.AddCustomerViewModel = addCustomerViewModel;
			this.email = email;
			EmailTypes = new ObservableCollection<string>(emailTypes.ToList());
			DeleteCommand = new ComposableCommand(this.DeleteButtonPressed);
			// Visibility is computed only here, so a later change to the owner's IsEnabled is not
			// picked up.
			ShowHideControls();
		}

		#region Methods

		private void ShowHideControls()
		{
			DeleteEmailButtonVisiblity = this.AddCustomerViewModel.IsEnabled ? Visibility.Visible : Visibility.Collapsed;
		}

		private void CanAddEmail()
		{
			this.OnPropertyChanged("Error");
			// Raising both notifications after an address edit makes bindings on this entry and on
			// the owner re-query.
			this.AddCustomerViewModel.OnPropertyChanged("IsValid");
		}

		#endregion Methods

		#region Properties

		public Email Email
		{
			get
			{
				return email;
			}
		}

		public AddCustomerViewModel AddCustomerViewModel
		{
			get;
			private set;
		}

		public ObservableCollection<string> EmailTypes
		{
			get;
			private set;
		}

		public override string Error
		{
			get
			{
				if (EmailAdress == null)
				{
					// This goes through the setter, so reading Error can write an empty string
					// into the model and raise the same notifications as an edit.
					EmailAdress = string.Empty;
				}
				// A blank address such as "   " yields null, meaning no error. A non-blank one
				// yields null only on a pattern match, otherwise "Error".
				if (!string.IsNullOrWhiteSpace(EmailAdress))
				{
					if (System.Text.RegularExpressions.Regex.IsMatch(EmailAdress, EmailRegexPattern, RegexOptions.IgnoreCase))
					{
						return null;
					}
					else
					{
						return "Error";
					}
				}
				else if (string.Empty.Equals(EmailAdress.Trim()))
				{
					return null;
				}
				else
				{
					return "Error";
				}
			}
		}

		public override string this[string propertyName]
		{
			get
			{
				// An empty string means no error, and any property other than EmailAdress always
				// returns it.
				string error = string.Empty;
				switch (propertyName)
				{
					case "EmailAdress":
						if (!string.IsNullOrWhiteSpace(EmailAdress) && !Regex.IsMatch(EmailAdress, EmailRegexPattern, RegexOptions.IgnoreCase))
						{
							error = "Please enter valid Email";
						}
						break;
				}
				return error;
			}
		}

		public string EMailType
		{
			get
			{
				return string.IsNullOrEmpty(email.Type.ToString()) ? emailTypes[0] : email.Type.ToString();
			}
			set
			{
				// Enum.Parse throws if the value is null or not a member name.
				email.Type = (Email.EmailType)Enum.Parse(typeof(Email.EmailType), value, true);
			}
		}

		public string EmailAdress
		{
			get
			{
				return email.EmailAdress;
			}
			set
			{
				email.EmailAdress = value;
				CanAddEmail();
			}
		}

		public ComposableCommand DeleteCommand
		{
			get;
			private set;
		}

		public Visibility DeleteEmailButtonVisiblity
		{
			get;
			set;
		}	

		#endregion Properties

		#region Command Fired Methods

		private void DeleteButtonPressed()
		{
			string message = string.IsNullOrEmpty(EmailAdress) ? Properties.Resources.DeleteEmailConfirmationMsgNoEmail : string.Format(Properties.Resources.DeleteEmailConfirmationMsg, this.EmailAdress);
			MessageBoxResult msgResult = MessageBox.Show(Application.Current.MainWindow, message, Properties.Resources.DeleteEmailConfirmationMsgHeading, MessageBoxButton.YesNo);
			if (msgResult == System.Windows.MessageBoxResult.Yes)
			{
				// Only the owner's collection changes here; this method doesn't touch the Email
				// object.
				this.AddCustomerViewModel.CustomerEmailViewModels.Remove(this);
			}
		}

		#endregion Command Fired Methods
	}
}
