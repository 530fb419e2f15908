using GaldaLor.Synergy.Core.ViewModelSupport;
using Microsoft.Win32;
using GaldaLor.Synergy.MyPortfolio.Interface.Utility;
using GaldaLor.Synergy.Plugin;
using GaldaLor.Synergy.MyPortfolio.Interface.View;
using GaldaLor.Synergy.Resources;

namespace GaldaLor.Synergy.MyPortfolio.Interface.ViewModel
{
    public class AboutSynergyViewModel
    {
        private ICollectPlugins PluginCollector { get; set; }

        /// <summary>
        /// The Parent of this view is cast to Window for dialog ownership; a parent of any other
        /// type yields null as the owner.
        /// </summary>
        public AboutSynergyView CurrentView { get; set; }

        public AboutSynergyViewModel(ICollectPlugins pluginCollector)
        {
            this.PluginCollector = pluginCollector;
            // The commands are created once here and keep pointing at this instance's handlers.
            this.OpenToolsDetailsCommand = new ComposableCommand(OpenToolsDetails);
            OpenSupportInformationCommand = new ComposableCommand(OpenSupportInformation);
            OpenCopyrightInformationCommand = new ComposableCommand(OpenCopyrightInformation);
        }

        public ComposableCommand OpenToolsDetailsCommand { get; private set; }
        public ComposableCommand OpenSupportInformationCommand { get; private set; }
        public ComposableCommand OpenCopyrightInformationCommand { get; private set; }     

        private void OpenToolsDetails()
        {
            PluginDetailsWindowFactory.ShowWindow(this.CurrentView.Parent as System.Windows.Window, PluginCollector);
        }

        private void OpenSupportInformation()
        {
            SupportInformationView supportInfo = new SupportInformationView();
            // A new SupportInformationViewModel takes its whole snapshot in its constructor, so
            // the data reflects the time the dialog is opened.
            supportInfo.DataContext = new SupportInformationViewModel();
            Common.Utility.DialogBox supportInfoDialog = new Common.Utility.DialogBox();
            supportInfoDialog.Show(supportInfo, "Support Information - GaldaLor Synergy", Icons.GaldaLorIcon,
                                   this.CurrentView.Parent as System.Windows.Window, false);
        }

        private void OpenCopyrightInformation()
        {
            CopyrightView copyrightInfo = new CopyrightView();
            Common.Utility.DialogBox copyrightInfoDialog = new Common.Utility.DialogBox();
            copyrightInfoDialog.Show(copyrightInfo, "GaldaLor Synergy Copyright Information", Icons.GaldaLorIcon,
                                   this.CurrentView.Parent as System.Windows.Window, false);
        }
    }
}
