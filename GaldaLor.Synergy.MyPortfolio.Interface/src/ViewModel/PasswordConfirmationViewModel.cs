/*
 * Holds a password for a confirmation dialog, validates it through the DataAnnotations attribute
 * on Password, and exposes submit and cancel commands that record the outcome and then run
 * whatever close command the owner attached. The commands are created during construction, but the
 * owner must assign CloseDialogBox for either button to close anything. Every assignment through
 * the Password setter re-raises Error and IsValid.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using System.Linq;
using System.Runtime.CompilerServices;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Core.Interfaces;
using GaldaLor.Synergy.Core.ViewModelSupport;



namespace GaldaLor.Synergy.MyPortfolio.Interface.ViewModel
{
    [AutoNotifyPropertyChanged]
    public class PasswordConfirmationViewModel : BaseViewModel
    {
        string password;

        #region Constructor
        public PasswordConfirmationViewModel()
        {
            InitializeAspects();
            // Sets the starting password and builds both commands, so the commands are never null
            // after construction.
            AssignEmptyValueToProperties();
        }

        #endregion // Constructor

        #region Controlling Commands

        public ComposableCommand CloseDialogBox { get; set; }
        public ComposableCommand SubmitButtonCommand { get;  private set; }
        public ComposableCommand CancelButtonCommand { get;  private set; }

        #endregion //Controlling Commands

        #region Properties

        
        [Required(ErrorMessage="Password is required.")]
        public string Password
        {
            get { return password; }
            set 
            {
                password = value;
                CanAdd();
            }
        }

        public bool IsPasswordEntered { get; private set; }
        

        #endregion //Properties

        #region validation rules
        public override string this[string propertyName]
        {
            get
            {
                // The Password value is always the one validated, and the requested name only
                // fills MemberName. An empty or null password fails Required and yields "Password
                // is required."
                var validationContext = new ValidationContext(this, null, null) { MemberName = propertyName };
                var validationResults = new List<ValidationResult>();

                if (Validator.TryValidateProperty(Password, validationContext, validationResults))
                    return null;

                // When there are several failures, their messages are joined one per line.
                return string.Join(Environment.NewLine, validationResults.Select(x => x.ErrorMessage));
            }
        }

        #endregion // validation rules

        protected virtual void InitializeAspects()
        {
        }

        private void AssignEmptyValueToProperties()
        {
            // This writes the field rather than the property, so no Error or IsValid notification
            // is raised here.
            password = String.Empty;
            AttachCommands();
        }

        private void CanAdd()
        {
            ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("Error");
            ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("IsValid");
        }

        private void AttachCommands()
        {
            SubmitButtonCommand = new ComposableCommand(SubmitButtonPressed);
            CancelButtonCommand = new ComposableCommand(CancelButtonPressed);
        }

        private void SubmitButtonPressed()
        {
            // This is set before closing, so code that runs once the dialog closes already sees
            // the confirmed state.
            IsPasswordEntered = true;
            CloseAddProjectDialogBox();
        }

        private void CancelButtonPressed()
        {
            // The password is cleared through the field, so bindings are not notified of the
            // change.
            password = String.Empty;
            CloseAddProjectDialogBox();
        }

        private void CloseAddProjectDialogBox()
        {
            // With no close command attached, the buttons only change state.
            if (CloseDialogBox != null)
            {
                CloseDialogBox.Execute(null);
            }
        }
    }

}
