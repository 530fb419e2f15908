/*
 * Builds and shows the ribbon main window. The first call creates the window, gives each portfolio
 * sub-view its view model from the shared projects list view model injected by MEF, sizes the
 * window, makes it the application's main window and switches shutdown to follow it. Later calls
 * reuse whatever main window is already set. Every call then applies the window icon from a shared
 * resource dictionary and shows the window.
 */
using System;
using System.ComponentModel.Composition;
using System.Windows;
using System.Windows.Media;
using GaldaLor.Synergy.MyPortfolio.Interface.ViewModel;
using GaldaLor.Synergy.MyPortfolio.Model.Saver;
using GaldaLor.Synergy.Program;
using GaldaLor.Synergy.Plugin;

namespace GaldaLor.Synergy.Program
{
    [Export]
    public class MainWindowFactory
    {
        /// <summary>
        /// One instance is shared by the projects list, the search-and-add view model and the
        /// add-project view model, so all three see the same project collection.
        /// </summary>
        private readonly ProjectsListViewModel projectListViewModel;
        private readonly MyPortfolioRibbonBarViewModel myPortfolioRibbonBarViewModel;
        private readonly ICollectPlugins pluginCollector;
        private readonly IKnowWhereToSaveMyPortfolio myPortfolioLocation;

        [ImportingConstructor]
        public MainWindowFactory(
            ProjectsListViewModel projectListViewModel,
            MyPortfolioRibbonBarViewModel myPortfolioRibbonBarViewModel,
            ICollectPlugins pluginCollector,
            IKnowWhereToSaveMyPortfolio myPortfolioLocation)
        {
            this.projectListViewModel = projectListViewModel;
            this.myPortfolioRibbonBarViewModel = myPortfolioRibbonBarViewModel;
            this.pluginCollector = pluginCollector;
            this.myPortfolioLocation = myPortfolioLocation;
        }

        public void ShowMyPortfolio()
        {
            ResourceDictionary resources = CreateResourceDictionary();
            
            MainWindowView mainWindow = EnsureApplicationMainWindowIsSetAndReturnIt();
            
            SetWindowIcons(resources, mainWindow);
            
            mainWindow.Show();
        }

        private static ResourceDictionary CreateResourceDictionary()
        {
            ResourceDictionary resources = new ResourceDictionary();
            // Relative pack path into the CommonResources assembly; setting Source loads the
            // dictionary right away.
            resources.Source = new Uri("/CommonResources;component/MainWindowResources.xaml", UriKind.Relative);
            return resources;
        }

        private static void SetWindowIcons(ResourceDictionary resources, MainWindowView window)
        {
            // A missing key or a value that is not an ImageSource leaves the icon null.
            window.Icon = resources["MyPortfolioMainWindowIcon"] as ImageSource;
            window.IconVisibility = Visibility.Collapsed;
        }

        private MainWindowView EnsureApplicationMainWindowIsSetAndReturnIt()
        {
            if (Application.Current.MainWindow != null)
            {
                // Assumes that any main window already set is a MainWindowView; the cast throws
                // otherwise.
                return (MainWindowView)Application.Current.MainWindow;
            }

            MainWindowView mainWindow = CreateAndWireMainWindow();

            Application.Current.MainWindow = mainWindow;
            // From here on, closing this window ends the application, replacing the explicit
            // shutdown mode set at startup.
            Application.Current.ShutdownMode = ShutdownMode.OnMainWindowClose;

            return mainWindow;
        }

        private MainWindowView CreateAndWireMainWindow()
        {
            MainWindowView mainWindow = new MainWindowView();

            mainWindow.MyPortfolioView.ProjectSearchAddAndListView.DataContext = new ProjectSearchAddAndListViewModel(projectListViewModel);
            mainWindow.MyPortfolioView.ProjectSearchAddAndListView.ProjectsListView.DataContext = projectListViewModel;
            mainWindow.MyPortfolioView.myPortfolioRibbonBarView.DataContext = myPortfolioRibbonBarViewModel;
            mainWindow.MyPortfolioView.WelcomeView.DataContext = new WelcomeViewModel();
            mainWindow.MyPortfolioView.AddProjectView.DataContext = new AddProjectViewModel(null, pluginCollector, projectListViewModel, false, myPortfolioLocation.MyPortfolioAttachmentsFolderPath);

            SetMainWindowDimensions(mainWindow);

            return mainWindow;
        }

        private static void SetMainWindowDimensions(MainWindowView mainWindow)
        {
            // The window takes 66% of the work area and is offset 17% from the left and top, which
            // centers it (17 + 66 + 17 = 100). For a 1920 by 1040 work area this gives 1267.2 by
            // 686.4 at left 326.4, top 176.8.
            mainWindow.Width = SystemParameters.WorkArea.Width * .66;
            mainWindow.Height = SystemParameters.WorkArea.Height * .66;

            mainWindow.Left = SystemParameters.WorkArea.Width * .17;
            mainWindow.Top = SystemParameters.WorkArea.Height * .17;
        }
    }
}
