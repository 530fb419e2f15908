/*
 * Runs the startup sequence behind a progress screen. When the window loads, it logs a start event
 * with the framework version and starts a background worker. The worker's DoWork signs in, checks
 * entitlements, loads product data, runs the launch initializers and steps through the plugins,
 * reporting progress that the UI thread writes to the label and bar. When the worker completes,
 * the window closes. It then either shows the portfolio main window, imports the launch file and
 * checks for backups, or shuts the application down if the flag set only at the end of DoWork is
 * still false.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows;
using GaldaLor.Synergy.BootStrap;
using AssemblyUtil = com.galdalor.pelnevan.synergy.bootstrap.AssemblyUtil;
using SupportUtil = com.galdalor.pelnevan.synergy.bootstrap.SupportUtil;
using GaldaLor.Synergy.Common;
using GaldaLor.Synergy.Common.Utility;
using GaldaLor.Synergy.Core.ViewModelSupport;
using GaldaLor.Synergy.Data;
using GaldaLor.Synergy.Metrics;
using GaldaLor.Synergy.MyPortfolio.Interface.View;
using GaldaLor.Synergy.MyPortfolio.Interface.ViewModel;
using GaldaLor.Synergy.Plugin;
using GaldaLor.Synergy.Plugin.Interfaces;
using GaldaLor.Synergy.Resources;

namespace GaldaLor.Synergy.Program
{
    /// <summary>
    /// Interaction logic for SplashWindowView.xaml
    /// </summary>
    public partial class SplashWindowView : Window
    {
        private readonly ICollectPlugins pluginCollector;
        private readonly MainWindowFactory mainWindowFactory;
        private readonly IEnumerable<INeedInitializationAtLaunch> initializables;
        private BackgroundWorker backGround;
        /// <summary>
        /// Written by DoWork on the worker thread and read in RunWorkerCompleted. It stays false
        /// when the entitlement check fails or DoWork throws, and either case leads to shutdown.
        /// </summary>
        private bool showMyPortfolioWhenFinished;
        private string fileName;

        public SplashWindowView(ICollectPlugins pluginCollector, MainWindowFactory mainWindowFactory, IEnumerable<INeedInitializationAtLaunch> initializables, string fileName)
        {
            this.pluginCollector = pluginCollector;
            this.mainWindowFactory = mainWindowFactory;
            this.initializables = initializables;
            this.fileName = fileName;
            InitializeComponent();
        }

        private void Window_Loaded(object sender, RoutedEventArgs e)
        {
            // Post to metrics that the product is starting up.
            SynergyMetricsLog.Instance.Log (
                ModCommon.IdSynergyApp,
                (int)MetricCode.SynergyStart,
                0,
                AssemblyUtil.Instance.GetSynergyFrameworkVersion().ToString());

            // Show the window
            this.Visibility = Visibility.Visible;
            this.Focus();

            // Start the initialization
            Initialize();
        }

        private void Initialize()
        {
            // The worker is created on the UI thread, so ProgressChanged and RunWorkerCompleted
            // run back on it and may touch the window's controls.
            backGround = new BackgroundWorker();
            backGround.WorkerReportsProgress = true;
            backGround.WorkerSupportsCancellation = true;
            backGround.DoWork += Background_DoWork;
            backGround.ProgressChanged += BackGround_ProgressChanged;
            backGround.RunWorkerCompleted += BackGround_RunWorkerCompleted;
            backGround.RunWorkerAsync();
        }

        private void BackGround_ProgressChanged(object sender, ProgressChangedEventArgs e)
        {
            // A user state that is not a string formats as empty text after the prefix.
            ProgressText.Content = string.Format("Initialization Progress: {0}", e.UserState as string);
            ProgressBar.Value = e.ProgressPercentage;
            ActivateWindow();
        }

        private void BackGround_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e)
        {
            // The splash closes before the main window is shown. Shutdown mode is still explicit,
            // so closing it alone does not end the application.
            Close();

            if (showMyPortfolioWhenFinished)
            {
                ShowMyPortfolio();
            }
            else
            {
                if (e.Error != null)
                {
                    SupportUtil.Instance.HandleException(e.Error, true, true, true);
                }
                Application.Current.Shutdown();
            }
        }

        public void ActivateWindow()
        {
            if (WindowState == WindowState.Minimized)
            {
                WindowState = WindowState.Normal;
            }
            Activate();
        }
        
        #region Initialize the various Synergy Plugins, data, etc

        /// <summary>
        /// Runs on the worker thread; every ShowProgress call goes through ReportProgress so the UI
        /// is updated on its own thread.
        /// </summary>
        private void Background_DoWork(object sender, DoWorkEventArgs e)
        {
            // Get the settings.  It has the side effect of creating the file if it's not there yet.
            SynergySettings Settings = SynergySettings.Instance;

            // We will claim 0% for the time just taken up by product startup.

            // Showing our first notification  - this should be gone quickly during init.
            ShowProgress (string.Empty, 0.0);

            // License check
            ShowProgress ("Detecting Context", 10.0);

            // Login here
            LicensingHandler.Instance.Login (false);

            // Validate metrics here
            ShowProgress("Contacting Entitlements Server", 20.0);

            // Provide parent window here for things spawned from licensing handler
            LicensingHandler.Instance.ParentWindow = this;

            // Send metrics and get entitlements
            bool successful = LicensingHandler.Instance.PostMetricsAndGetEntitlements();
            // A failed entitlement check ends DoWork early, leaving the flag false so the
            // completed handler shuts the application down.
            if (!successful)
            {
                return;
            }

            // Obtain the product database, decompressing as necessary
            ShowProgress("Loading compressed product data", 30.0);

            IDatabaseManager manager = LazyDataManagerLoader.DataManager;

            // Start up Aspose components
            ShowProgress("Starting Aspose components", 40.0);
            AsposeUtil.Instance.Initialize();

            // Give the models that asked for this last chance to do work now, in case they need it
            const int lastPercent = 40;
            // Initializers report from 40 upward, one point each, so 12 initializers report 40
            // through 51 before the 50 reported next.
            InitializeObjectsWhichRequestedInitializationAtLaunch (lastPercent);

            // Initialize plugins
            ShowProgress("Finding Plugins", 50.0);

            // Have to get used plugins, as only those need shown
            int totalPlugins = 0;
            // The step size comes from the count of plugins in visible groups.
            foreach (PluginGroup pluginGroup in pluginCollector.VisiblePluginGroups)
            {
                totalPlugins += pluginGroup.Plugins.Count;
            }
            // With no visible plugins the loop is skipped, avoiding a division by zero, and
            // progress jumps from 50 to 100.
            if (totalPlugins > 0)
            {
                // Divide the remaining percent according to the total number of plugins to get the percent for each one
                double percentPerPlugin = (100.0 - 60.0) / totalPlugins;
                double percentComplete = 60.0;
                foreach (IPlugin plugin in pluginCollector)
                {
                    ShowProgress(string.Format("Initializing plugin \"{0}\"", plugin.Name), percentComplete);
                    percentComplete += percentPerPlugin;
                }
            }
            
            ShowProgress("Finished", 100.0);
            // Set last, so only a DoWork that got through every step shows the main window.
            showMyPortfolioWhenFinished = true;
        }

        private void InitializeObjectsWhichRequestedInitializationAtLaunch(int startingNumber)
        {
            int percentComplete = startingNumber;
            foreach (INeedInitializationAtLaunch initializable in initializables)
            {
                // Progress shows each initializer's ToString text at the current value, and then
                // the counter moves up by one.
                ShowProgress(initializable.ToString(), percentComplete++);
                try
                {
                    // A failing initializer is reported and the loop goes on to the next one, so
                    // one failure does not stop startup.
                    initializable.Initialize();
                }
                catch (ApplicationException applicationException)
                {
                    // The exception's message is shown to the user in a dialog, and then its inner
                    // exception is passed to the support utility.
                    string message = string.Format(
                    "GaldaLor Synergy is unable to load because a problem occurred during startup:{0}{0}{1}{0}{0}Please contact technical support for assistance.",
                    Environment.NewLine,
                    applicationException.Message);

                    MessageBox.Show(message, "GaldaLor Synergy", MessageBoxButton.OK, MessageBoxImage.Error);
                    SupportUtil.Instance.HandleException(applicationException.InnerException ?? applicationException, true, true, true);
                }
                catch (Exception exception)
                {
                    SupportUtil.Instance.HandleException(exception, true, true, true);
                }
            }
        }

        // Report progress through the background worker
        private void ShowProgress(string message, double percentage)
        {
            // Progress is floored to a whole percent, so 33.9 becomes 33.
            backGround.ReportProgress((int)Math.Floor(percentage), message);
        }
        #endregion Initialize the various Synergy plugins

        //// At this point, the main window is shown - MyPortfolio, etc
        private void ShowMyPortfolio()
        {
            // Show the MyPortfolio application
            mainWindowFactory.ShowMyPortfolio();

            // The main window is shown first so that the message dialog and the file import can
            // use it as Application.Current.MainWindow.
            CheckForMessageOfTheDay();

            RegistryUtil.CheckAndSetFileAssociations();

            // A file given at launch is imported only after the main window exists, because the
            // import reads the projects list from it.
            if (!string.IsNullOrEmpty(fileName))
            {
                FrameworkUtil.Instance.Framework.ImportZipFile(fileName);
            }

            // Check for scenario backups
            FrameworkUtil.Instance.Framework.CheckForScenarioBackup();
        }

        private void CheckForMessageOfTheDay()
        {
            MessageOfTheDayViewModel messageOfTheDayViewModel = new MessageOfTheDayViewModel();
            // The dialog appears only when the view model reports a new message, and its close
            // command is bound to this dialog's Close.
            if (messageOfTheDayViewModel.NewMessageExists)
            {
                MessageOfTheDayView messageOfTheDayView = new MessageOfTheDayView();
                messageOfTheDayView.DataContext = messageOfTheDayViewModel;
                DialogBox dialogBox = new DialogBox();
                messageOfTheDayViewModel.CloseDialogBox = new ComposableCommand(dialogBox.Close);
                dialogBox.Show(messageOfTheDayView, "Message Of The Day", CommonIcons.MailIcon16x16, Application.Current.MainWindow, false);
            }
        }
    }
}
