/*
 * Backs a set-password dialog whose two bound fields are validated through the string indexer, and
 * which re-raises the "Error" and "IsValid" notifications on every edit. The constructor seeds
 * both fields with empty strings and creates the submit and cancel commands. Submit compares the
 * two entries and either closes the dialog through the externally assigned CloseDialogBox command
 * or shows a mismatch message box; cancel clears the password and closes.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Windows;
using System.ComponentModel.DataAnnotations;
using GaldaLor.Synergy.Core.ViewModelSupport;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Core.ModelSupport;
using GaldaLor.Synergy.Core.Interfaces;
// ReSharper disable CheckNamespace
namespace GaldaLor.Synergy.MyPortfolio.Interface.ViewModel
// ReSharper restore CheckNamespace
{
   [AutoNotifyPropertyChanged]
    public class PasswordCreationViewModel : BaseViewModel,IHaveOnPropertyChangedMethod, INotifyPropertyChanged
    {
        #region ::Constructors::
        public PasswordCreationViewModel()
        {
            // Also creates the commands, so both are ready before any binding runs.
            AssignEmptyValueToProperties();            
        }
        #endregion

        #region ::Properties::       
        private string password;

        private string confirmPassword;

        public bool IsPasswordMatch { get; private set; }

        /// <summary>
        /// Settable from outside; when nothing is assigned, submit and cancel leave the dialog
        /// open.
        /// </summary>
        public ComposableCommand CloseDialogBox { get; set; }
        public ComposableCommand SubmitButtonCommand{ get; private set; }
        public ComposableCommand CancelButtonCommand { get; private set; }        
        #endregion

        #region :: Validate Properties ::
        [Required(ErrorMessage = "Password is required.")]
        public string Password
        {
            get { return password; }
            set
            {
                password = value;
                CanAdd();
            }
        }

        [Required(ErrorMessage = "Confirm Password is required.")]
        public string ConfirmPassword
        {
            get { return confirmPassword; }
            set
            {
                confirmPassword = value;
                CanAdd();
            }
        }

        /// <summary>
        /// Any property name other than "Password" validates ConfirmPassword, so an unrelated name
        /// gets ConfirmPassword's error. Example: Password is empty, Required rejects it, and the
        /// result is "Password is required."; several failures would be joined by newlines.
        /// </summary>
        public override string this[string propertyName]
        {
            get
            {
                var context = new ValidationContext(this, null, null) { MemberName = propertyName };
                var result = new List<ValidationResult>();

                if ("Password".Equals(propertyName))
                {
                    if (Validator.TryValidateProperty(Password, context, result))
                        return null;

                    return string.Join(Environment.NewLine, result.Select(x => x.ErrorMessage));
                }

                if (Validator.TryValidateProperty(ConfirmPassword, context, result))
                    return null;

                return string.Join(Environment.NewLine, result.Select(x => x.ErrorMessage));                
            }
        }
       
        #endregion

        #region :: Methods ::

        #region :: Initialise ::
        private void AssignEmptyValueToProperties()
        {
            // The fields are written directly, so no change notifications are raised during
            // construction.
            password = string.Empty;
            confirmPassword = string.Empty;
            AttachCommands();
        }
        #endregion

        #region :: IHaveOnPropertyChangedMethod ::

        public new event PropertyChangedEventHandler PropertyChanged;

        public void OnPropertyChanged(string propertyName)
        {
            // The local copy keeps a handler removed between the null check and the call from
            // causing a null invocation.
            var propertyChanged = PropertyChanged;

            if (propertyChanged != null)
                propertyChanged(this, new PropertyChangedEventArgs(propertyName));
        }
        #endregion

        #region :: CanAdd ::
        /// <summary>
        /// Raised after every edit to either field, so that bindings read "Error" and "IsValid"
        /// again.
        /// </summary>
        private void CanAdd()
        {
            OnPropertyChanged("Error");
            OnPropertyChanged("IsValid");
        } 
        #endregion

        #region :: Attach Commands ::        
        private void AttachCommands()
        {
            SubmitButtonCommand = new ComposableCommand(SubmitButtonPressed);
            CancelButtonCommand = new ComposableCommand(CancelButtonPressed);
        }
        #endregion

        #region :: Execute Methods::
        private void SubmitButtonPressed()
        {
            // Resetting first stops a later mismatch from keeping a true left by an earlier match.
            IsPasswordMatch = false;

            // The comparison is case-sensitive, so "Secret" and "secret" give a non-zero result
            // and show the message box.
            if(string.Compare(password, confirmPassword) == 0)
            {
                IsPasswordMatch = true;
                CloseAddProjectDialogBox();
            }
            else
            {
                MessageBox.Show(Interface.Properties.Resources.PasswordMismatchMsg,
                                Interface.Properties.Resources.PasswordMismatchHeading,
                                MessageBoxButton.OK,
                                MessageBoxImage.Hand);
            }
        }
        private void CancelButtonPressed()
        {
            // Only the password is cleared, through the field, so no notification is raised and
            // ConfirmPassword keeps its text.
            password = string.Empty;
            CloseAddProjectDialogBox();
        }  
        #endregion

         #region :: Close Dialog Box ::
        private void CloseAddProjectDialogBox()
        {
            if (CloseDialogBox != null)
                CloseDialogBox.Execute(null);
        } 
        #endregion
        #endregion
    }
}
