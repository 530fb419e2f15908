/*
 * Fills the about panel's version label once the control has loaded, with text such as "Version "
 * followed by the framework version.
 */
using com.galdalor.pelnevan.synergy.bootstrap;
using System;
using System.ComponentModel;
using System.Windows;
using System.Windows.Controls;

namespace GaldaLor.Synergy.MyPortfolio.Interface.View
{
    /// <summary>
    /// Interaction logic for AboutSynergyPanel.xaml
    /// </summary>
    public partial class AboutSynergyPanel : UserControl
    {
        public AboutSynergyPanel()
        {
            InitializeComponent();
        }

        private void UserControl_Loaded(object sender, System.Windows.RoutedEventArgs e)
        {
            // Skipped in the designer, so the version lookup runs only in the running application
            // and never at design time.
            if (!DesignerProperties.GetIsInDesignMode(this))
            {
                Version.Content = String.Format("Version {0}", AssemblyUtil.Instance.GetSynergyFrameworkVersion().ToString());
            }
        }
    }
}
