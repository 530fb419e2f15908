/*
 * Lets the user enter a hostname and credentials for one controller and prove them by running a
 * command over the chosen transport. The fields stay disabled until a non-empty Transport is
 * assigned, and then the username and password boxes are filled with the class defaults. A passed
 * test sets StorageSystemConfiguredSuccessfully and raises SystemsConfigured. Any change to the
 * hostname, username or password text clears that flag and raises the same event, so the parent
 * learns whenever a tested configuration stops matching the fields.
 */
using System;
using System.Windows.Forms;
using Synergy.AsupFetch;

namespace com.galdalor.pelnevan.synergy.AsupWrangler
{
    public partial class AsupSystemControl : UserControl
    {
        /// <summary>
        /// These defaults are written into the username and password boxes every time Transport is
        /// set, overwriting whatever the user had typed.
        /// </summary>
        private const string UserName = "asupsim";
        private const string Password = "PASSWORD_PLACEHOLDER";

        public event EventHandler<EventArgs> SystemsConfigured;

        /// <summary>
        /// Raised with false when a Test starts and with true when it has ended.
        /// </summary>
        public event Action<bool> IsBusyInSystemTesting;

        public bool StorageSystemConfiguredSuccessfully { get; private set; }

        private string transport;

        public string Transport 
        {
            get { return transport; }
            set
            {
                transport = value;
                SetStorageSystemIsNotConfigured(this, EventArgs.Empty);
                // A null or empty value disables and clears every text box, but the next call
                // refills username and password, so only the hostname stays blank. Any resulting
                // text change also resets the tested flag.
                EnableAllControls(!string.IsNullOrEmpty(value));
                SetDefaultUserNameAndPassword();
            } 
        }

        public AsupSystemControl()
        {
            InitializeComponent();

            UsernameTextBox1.TextChanged += SetStorageSystemIsNotConfigured;
            PasswordTextBox1.TextChanged += SetStorageSystemIsNotConfigured;
            HostnameTextBox1.TextChanged += SetStorageSystemIsNotConfigured;
        }

        void SetStorageSystemIsNotConfigured(object sender, EventArgs e)
        {
            // if something changes then we need to make sure that it gets configured (test run)
            StorageSystemConfiguredSuccessfully = false;
            // The event fires even when the flag was already false, so listeners recompute on
            // every edit.
            OnSystemConfigured();
        }

        protected override void OnLoad(EventArgs e)
        {
            base.OnLoad(e);
            // Runs after construction, including after a parent has set Transport in its
            // InitializeComponent. The panel therefore starts disabled with every box empty,
            // including the defaults written during that set.
            EnableAllControls(false);
        }

        public StorageSystemAccessDetails StorageSystems
        {
            get
            {
                // A new object is built from the current box text on each get, whether or not the
                // panel has passed its test.
                return new StorageSystemAccessDetails()
                           {
                               HostName =  HostnameTextBox1.Text,
                               UserName = UsernameTextBox1.Text,
                               Password = PasswordTextBox1.Text,
                               Transport = Transport
                           };
            }
        }

        public void EnableAllControls(bool enable)
        {
            // Only direct children that are text boxes or buttons change; labels keep their text
            // and state.
            foreach (Control control in Controls)
            {
                if (control is TextBox)
                {
                    control.Enabled = enable;
                    if (!enable)
                    {
                        control.Text = String.Empty;
                    }
                }
                else if (control is Button)
                {
                    control.Enabled = enable;
                }
            }
        }

        private void TestButton1_Click(object sender, EventArgs e)
        {
            if (IsBusyInSystemTesting != null) IsBusyInSystemTesting(false);
            // configure the StorageSystem correctly
            if (CheckStorageSystemsConfiguration())
            {
                // A failed test leaves the flag as it was; the error icons set by
                // RunTestAndDisplayErrors are the only feedback.
                StorageSystemConfiguredSuccessfully = true;
                OnSystemConfigured();
            }
            if (IsBusyInSystemTesting != null) IsBusyInSystemTesting(true);
        }

        private bool CheckStorageSystemsConfiguration()
        {
            ErrorProvider.Clear();  // reset our messages

            return (RunTestAndDisplayErrors(
                    HostnameTextBox1, 
                    UsernameTextBox1, 
                    PasswordTextBox1, 
                    TestButton1));
        }

        public void OnSystemConfigured()
        {
            if (SystemsConfigured != null) { SystemsConfigured(this, new EventArgs()); }
        }

        private bool RunTestAndDisplayErrors(TextBox hostnameControl, TextBox usernameControl, TextBox passwordControl, Button testControl)
        {
            // Success means the command returned without throwing; its output is not examined.
            RunsCommandsAgainstStorageSystems tester = new RunsCommandsAgainstStorageSystems();
            StorageSystemAccessDetails storageSystem = new StorageSystemAccessDetails()
                                                     {
                                                         HostName = hostnameControl.Text,
                                                         UserName = usernameControl.Text,
                                                         Password = passwordControl.Text,
                                                         Transport = Transport
                                                     };
            try
            {
                ErrorProvider.Clear();
                tester.RunCommand(storageSystem, "sysconfig -a"); // if this runs it works :)
            }
            catch (CommandRunnerException commandException)
            {
                // Each failure status puts its message beside one or two fields. An authentication
                // failure marks both username and password, and any status not listed falls
                // through to the Test button.
                switch (commandException.Status)
                {
                    case CommandRunnerExceptionStatus.HostUnreachable:
                        ErrorProvider.SetError(hostnameControl, commandException.Message);
                        break;

                    case CommandRunnerExceptionStatus.UserAuthenticationFailed:
                        ErrorProvider.SetError(usernameControl, commandException.Message);
                        ErrorProvider.SetError(passwordControl, commandException.Message);
                        break;

                    case CommandRunnerExceptionStatus.MissingUsernameOrPassword:
                        ErrorProvider.SetError(usernameControl, commandException.Message);
                        ErrorProvider.SetError(passwordControl, commandException.Message);
                        break;

                    case CommandRunnerExceptionStatus.CommandExecutionError:
                        ErrorProvider.SetError(hostnameControl, commandException.Message);
                        break;

                    case CommandRunnerExceptionStatus.TelnetPortIsNotOpen:
                        ErrorProvider.SetError(hostnameControl, commandException.Message);
                        break;

                    case CommandRunnerExceptionStatus.TransportErrorWhilstSendingMessage:
                        ErrorProvider.SetError(hostnameControl, commandException.Message);
                        break;

                    case CommandRunnerExceptionStatus.TransportErrorWhilstReceivingResponse:
                        ErrorProvider.SetError(hostnameControl, commandException.Message);
                        break;

                    default:
                        ErrorProvider.SetError(testControl, commandException.Message);
                        break;
                }
                return false;
            }
            catch (Exception unknownException)
            {
                ErrorProvider.SetError(testControl, unknownException.Message);
                return false;
            }
            return true;
        }

        /// <summary>
        /// Setting these boxes fires their TextChanged handlers whenever the value differs, which
        /// resets the tested flag.
        /// </summary>
        private void SetDefaultUserNameAndPassword()
        {
            UsernameTextBox1.Text = UserName;
            PasswordTextBox1.Text = Password;
        }
    }
}
