/*
 * Drives the application's lifetime. BindEvents attaches the startup and exit handlers and
 * switches to explicit shutdown, and the launch file name must be set before Startup fires.
 * Startup starts a usage timer and runs the splash window modally; that window carries the
 * injected plugin collector, main window factory and launch initializers through sign-in and
 * loading. On exit the timer value is logged to metrics and, for an authenticated user, the
 * collected metrics are posted at once. Activate brings an existing main window back to the front.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel.Composition;
using System.ComponentModel.Composition.Hosting;
using System.Reflection;
using System.Windows;
using GaldaLor.Synergy.BootStrap;
using BootCommon = com.galdalor.pelnevan.synergy.bootstrap.BootCommon;
using GaldaLor.Synergy.Common;
using GaldaLor.Synergy.Metrics;
using GaldaLor.Synergy.MyPortfolio.Interface.ViewModel;
using GaldaLor.Synergy.Plugin;
using GaldaLor.Synergy.Plugin.Interfaces;

namespace GaldaLor.Synergy.Program
{
    [Export(typeof(IHandleApplicationEvents))]
    public class ApplicationEventHandler : IHandleApplicationEvents
    {
        private readonly ICollectPlugins pluginCollector;
        private readonly MainWindowFactory mainWindowFactory;
        /// <summary>
        /// Every exported INeedInitializationAtLaunch part; the splash window runs them one by one.
        /// </summary>
        private readonly IEnumerable<INeedInitializationAtLaunch> initializables;
        /// <summary>
        /// Created in Startup and read in Exit, so Exit relies on Startup having run first.
        /// </summary>
        private UsageTimer usageTimer;
        private string fileName;

        [ImportingConstructor]
        public ApplicationEventHandler(
            ICollectPlugins pluginCollector,
            MainWindowFactory mainWindowFactory,
            [ImportMany(typeof(INeedInitializationAtLaunch))]IEnumerable<INeedInitializationAtLaunch> initializables)
        {
            this.pluginCollector = pluginCollector;
            this.mainWindowFactory = mainWindowFactory;
            this.initializables = initializables;

            // Obtain the development mode from the launch registry
            ModCommon.DeveloperFlag = BootCommon.Instance.GetDevelopmentMode();
        }

        public void BindEvents(Application application)
        {
            application.Activated += Activated;
            application.Deactivated += Deactivated;
            application.SessionEnding += SessionEnding;
            application.Startup += Startup;
            application.Exit += Exit;

            // With explicit shutdown, closing the splash window does not end the application. The
            // main window factory later switches to closing on the main window, and a failed
            // startup calls Shutdown directly.
            application.ShutdownMode = ShutdownMode.OnExplicitShutdown;
        }

        /// <summary>
        /// Write-only; only the value present when Startup runs reaches the splash window.
        /// </summary>
        public string FileName
        {
            set { fileName = value; }
        }

        public void Activate()
        {
            if (Application.Current != null && Application.Current.MainWindow != null)
            {
                // A minimized window is restored first so that it is visible when activated.
                if (Application.Current.MainWindow.WindowState == WindowState.Minimized)
                {
                    Application.Current.MainWindow.WindowState = WindowState.Normal;
                }
                Application.Current.MainWindow.Activate();
            }
        }

        #region Metrics

        private void Exit(object sender, ExitEventArgs e)
        {
            // Post metrics for usage timer
            SynergyMetricsLog.Instance.Log(ModCommon.IdSynergyApp,
                                           (int)MetricCode.SynergyExit,
                                           0,
                                           usageTimer.GetMetricsValue());

            // If the user is authenticated, we should post the metrics immediately at this time.
            if (LoginUtil.Instance.User.Authenticated)
            {
                // Posting happens only for an authenticated user; otherwise nothing is posted
                // here.
                SynergyMetricsLog synergyMetricsLog = SynergyMetricsLog.Instance;
                SynergyMetricsPost post = new SynergyMetricsPost();
                post.PostData(synergyMetricsLog);
            }
        }

        #endregion Metrics

        public void Startup(object sender, StartupEventArgs e)
        {
            // Start the product usage timer.  Note that this is saved in the persistent state this the application exit event.
            usageTimer = new UsageTimer();

            // Get all the initialization done
            SplashWindowView splashView = new SplashWindowView(pluginCollector, mainWindowFactory, initializables, fileName);

            splashView.ActivateWindow();
            // ShowDialog blocks Startup until the splash window closes, which happens when its
            // background loading finishes or fails.
            splashView.ShowDialog();
        }

        public void Activated(object sender, EventArgs e)
        {
        }

        public void Deactivated(object sender, EventArgs e)
        {
        }

        public void SessionEnding(object sender, SessionEndingCancelEventArgs e)
        {
        }

        /// <summary>
        /// Each catalog is created lazily as the sequence is enumerated, in the order given.
        /// </summary>
        private static IEnumerable<AssemblyCatalog> YieldCatalogsForNecessaryAssemblies()
        {
            // AssemblyCatalogs load all the MEF Exports & Imports from any classes  which have been
            // specified in that assembly and then binds them together via [Export] & [Import] decorators.

            // Note that these assemblies are not specified in the Synergy plugin manifest file.
            // That manifest requires assemblies which include third party plugins, which
            // should not be considered part of core Synergy, even if shipped with Synergy
            // and installed as part of the Synergy installation.

            // Add the assembly which contains the main window.  This is necessary to insert the Ribbon Bar into the UI.
            yield return new AssemblyCatalog(Assembly.GetExecutingAssembly());

            // Add the assemblies for MyPortfolio.  Without this MyPortfolio can't display properly.
            yield return new AssemblyCatalog(typeof(ProjectsListViewModel).Assembly);
            yield return new AssemblyCatalog(typeof(MyPortfolio.Model.Project).Assembly);
        }
    }
}
