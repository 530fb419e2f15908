/*
 * Backs the login options dialog: setting the user name, the password or the keep-login flag
 * re-runs a validation that sets IsValid and raises its change notification. AssignDefaultValues
 * loads the stored values from the Authentication section of the shared SynergySettings,
 * decrypting the user name and password through Crypto. The OK command writes the flag back,
 * stores either the encrypted login or null values depending on the flag, saves the settings and
 * then fires CloseDialogBox. Cancel empties the fields and fires the same command, which the
 * hosting code must assign for closing to do anything.
 */
using com.galdalor.pelnevan.synergy.bootstrap;
using GaldaLor.Synergy.Common;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Core.Interfaces;
using GaldaLor.Synergy.Core.ViewModelSupport;

using GaldaLor.Synergy.MyPortfolio.Model;

namespace GaldaLor.Synergy.MyPortfolio.Interface.ViewModel
{
    /// <summary>
    /// Interface between the Options View and the model
    /// </summary>
    [AutoNotifyPropertyChanged]
    public class OptionsViewModel
    {
        /// <summary>
        /// Starts empty, and the setter turns null into empty, so the Trim calls in ValidateButtons
        /// never see null; the same holds for password.
        /// </summary>
        private string userName = string.Empty;

        private string password = string.Empty;

        private bool saveCredentials;

        /// <summary>
        /// Stays false until one of the three setters first runs ValidateButtons.
        /// </summary>
        private bool isValid;

        /// <summary>
        /// Provide the default constructor, attaching the dialog box commands
        /// </summary>
        public OptionsViewModel()
        {
            // Only the OK and Cancel commands are created here; CloseDialogBox is left null for
            // the host to assign.
            AttachCommands();
        }

        /// <summary>
        /// Wrapper around the Username being displayed in this option dialog box.
        /// </summary>
        public string UserName
        {
            get { return userName; }
            set
            {
                userName = value ?? string.Empty;
                ValidateButtons();
            }
        }


        /// <summary>
        /// Wrapper around the Password being displayed in this option dialog box.
        /// </summary>
        public string Password
        {
            get { return password; }
            set
            {
                password = value ?? string.Empty;
                ValidateButtons();
            }
        }


        /// <summary>
        /// Whether or not the credentials entered in this option dialog box are saved.
        /// </summary>
        public bool SaveCredentials
        {
            get { return saveCredentials; }
            set
            {
                saveCredentials = value;
                ValidateButtons();
            }
        }

        /// <summary>
        /// Whether or not the entries in this option dialog box allow the OK button.
        /// </summary>
        public bool IsValid
        {
            get { return isValid; }
            set
            {
                isValid = value;
            }
        }

        /// <summary>
        /// Retrieve the Saved infomration within the ini file and assign to the Properties
        /// </summary>
        public void AssignDefaultValues()
        {
            SynergySettings settings = SynergySettings.Instance;
            // bool.Parse accepts only "true" or "false" in any letter case, so any other stored
            // text throws FormatException. The flag is loaded first, but every setter revalidates,
            // so after the last line IsValid reflects all three loaded values.
            SaveCredentials = bool.Parse(settings.GetValue("Authentication", "bSaveCredentials", "false"));
            // A null result from decryption becomes an empty string in the setter.
            UserName = Crypto.Instance.DecryptIniValue(settings.GetValue("Authentication", "strUsername", string.Empty));
            Password = Crypto.Instance.DecryptIniValue(settings.GetValue("Authentication", "strPassword", string.Empty));
        }

        /// <summary>
        /// determine whether or not to activate the OK button
        /// based upon whether or not both Username and Password are supplied.
        /// </summary>
        private void ValidateButtons()
        {
            // IsValid may be written twice per run, and the notification below is raised once at
            // the end with the final value.
            IsValid = false;
            if (SaveCredentials)
            {
                // Whitespace-only entries count as missing. With saving on, user "  " and password
                // "abc" trim to "" and "abc", so IsValid stays false. With saving off it is true
                // whatever the fields hold.
                if (!string.IsNullOrEmpty(userName.Trim()) && !string.IsNullOrEmpty(password.Trim()))
                {
                    IsValid = true;
                }
            }
            else
            {
                IsValid = true;
            }

            // Raised on every call, even when IsValid did not change.
            NotifyPropertyChanged(nameof(IsValid));
        }

        /// <summary>
        /// Notify the parent of any property change to cause the UserInterface to
        /// become Dirty and the state of the "Save" button to reflect the change.
        /// </summary>
        /// <param name="propertyName">Property name that changed</param>
        private void NotifyPropertyChanged(string propertyName)
        {
            ((IHaveOnPropertyChangedMethod)(object)this).OnPropertyChanged(propertyName);
        }

        /// <summary>
        /// Attach command to Commands
        /// </summary>
        private void AttachCommands()
        {
            this.OKButtonCommand = new ComposableCommand(OKButtonPressed);
            this.CancelButtonCommand = new ComposableCommand(CancelButtonPressed);
        }

        /// <summary>
        /// Command to close the dialog.
        /// </summary>
        public ComposableCommand CloseDialogBox { get; set; }

        /// <summary>
        /// OK button command
        /// </summary>
        public ComposableCommand OKButtonCommand { get; private set; }

        /// <summary>
        /// Cancel button command
        /// </summary>
        public ComposableCommand CancelButtonCommand { get; private set; }

        /// <summary>
        /// Performs the logic to close this option dialog box when the "OK" button is pressed.
        /// </summary>
        private void OKButtonPressed()
        {
            SynergySettings settings = SynergySettings.Instance;
            // bool.ToString writes "True" or "False", which bool.Parse in AssignDefaultValues
            // reads back correctly.
            settings.SetValue("Authentication", "bSaveCredentials", SaveCredentials.ToString());
            if (SaveCredentials)
            {
                settings.SetValue("Authentication", "strUsername", Crypto.Instance.EncryptIniValue(UserName));
                settings.SetValue("Authentication", "strPassword", Crypto.Instance.EncryptIniValue(Password));
            }
            else
            {
                // When saving is off, both entries are passed null instead of encrypted values.
                settings.SetValue("Authentication", "strUsername", null);
                settings.SetValue("Authentication", "strPassword", null);
            }

            // The settings are written before the close command runs, so they are saved even when
            // no CloseDialogBox is attached.
            settings.Save();
            this.CloseLoginDialogBox();
        }

        /// <summary>
        /// Performs the logic to close this option dialog box when the "Cancel" button is pressed.
        /// </summary>
        private void CancelButtonPressed()
        {
            // The backing fields are cleared directly, bypassing the setters, so no validation
            // runs and no change notification is raised. Nothing is written to the settings.
            userName = string.Empty;
            password = string.Empty;
            this.CloseLoginDialogBox();
        }

        /// <summary>
        /// Closes this option dialog box.
        /// </summary>
        private void CloseLoginDialogBox()
        {
            // With no CloseDialogBox assigned, the null-conditional call makes closing a no-op.
            this.CloseDialogBox?.Execute(null);
        }
    }
}
