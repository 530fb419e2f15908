/*
 * Backs a login dialog through data binding: the UserName and Password setters recompute IsValid
 * and raise its change notice, so IsValid is true only while both hold non-blank text. The
 * constructor wires OK, Cancel and Navigate to private handlers. OK and Cancel both end in
 * CloseDialogBox, a command that must be assigned from outside for the dialog to close. Navigate
 * opens a fixed reminder page through the shell's default handler.
 */
using System.Diagnostics;

using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Core.ViewModelSupport;
using GaldaLor.Synergy.Core.Interfaces;

namespace GaldaLor.Synergy.Common.ViewModel
{
    /// <summary>
    /// The aspect supplies the IHaveOnPropertyChangedMethod interface that NotifyPropertyChanged
    /// casts to, because the class does not declare it itself.
    /// </summary>
    [AutoNotifyPropertyChanged]
    public class NowLoginViewModel
    {
        private const string ForgotPasswordUrl = "https://support.example/eservice/public/webreg/RemindMePassword.jsp";

        private string userName = string.Empty;
        private string password = string.Empty;
        private bool saveCredentials;

        private bool isValid;
        private string error = string.Empty;

        private ComposableCommand _closeDialogBox;
        private ComposableCommand _okButtonCommand;
        private ComposableCommand _cancelButtonCommand;
        private ComposableCommand _NavigateCommand;

        public NowLoginViewModel()
        {
            AttachCommands();
        }

        public string UserName
        {
            get { return userName; }
            set
            {
                userName = value;
                ValidateButtons();
            }
        }

        public string Password
        {
            get { return password; }
            set
            {
                password = value;
                ValidateButtons();
            }
        }

        public bool SaveCredentials
        {
            get { return saveCredentials; }
            set { saveCredentials = value; }
        }

        public bool IsValid
        {
            get { return isValid; }
            set { isValid = value; }
        }

        public string Error
        {
            get { return error; }
            set { error = value; }
        }

        private void ValidateButtons()
        {
            // Trim makes whitespace-only input count as empty, so a user name of three spaces with
            // password x gives false. The field is written directly and the IsValid setter is
            // bypassed, so the change is announced by hand below.
            isValid = (!(string.IsNullOrEmpty(userName.Trim()) || string.IsNullOrEmpty(password.Trim()))) ? true : false;

            NotifyPropertyChanged("IsValid");
        }

        public ComposableCommand CloseDialogBox
        {
            get { return _closeDialogBox; }
            set { _closeDialogBox = value; }
        }

        public ComposableCommand OKButtonCommand
        {
            get { return _okButtonCommand; }
            private set { _okButtonCommand = value; }
        }

        public ComposableCommand CancelButtonCommand
        {
            get { return _cancelButtonCommand; }
            private set { _cancelButtonCommand = value; }
        }

        public ComposableCommand NavigateCommand
        {
            get { return _NavigateCommand; }
            private set { _NavigateCommand = value; }
        }

        private void AttachCommands()
        {
            // CloseDialogBox is not created here and stays null until it is assigned from outside.
            OKButtonCommand = new ComposableCommand(OKButtonPressed);
            CancelButtonCommand = new ComposableCommand(CancelButtonPressed);
            NavigateCommand = new ComposableCommand(HperlinkClicked);
        }

        private void OKButtonPressed()
        {
            // OK keeps the entered values in UserName and Password and only closes the dialog.
            CloseLoginDialogBox();
        }

        private void CancelButtonPressed()
        {
            // Writing the properties runs ValidateButtons, so IsValid is recomputed after Cancel.
            UserName = string.Empty;
            Password = string.Empty;
            CloseLoginDialogBox();
        }

        private void CloseLoginDialogBox()
        {
            // With no close command assigned, OK does nothing and Cancel only clears the fields.
            if (CloseDialogBox != null)
            {
                CloseDialogBox.Execute(null);
            }
        }

        private void NotifyPropertyChanged(string propertyName)
        {
            ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged(propertyName);
        }
        private void HperlinkClicked()
        {
            Process.Start(ForgotPasswordUrl);
        }
    }
}
