/*
 * Plugs the custom-applications performance sizer into the host. The class is exported through MEF
 * and gives a fixed order and five icon sizes. Each read of Configuration builds a new
 * configuration with shared display text, the performance category, and a sizer description made
 * of web page paths plus a version reader. When a scenario opens, CreateView builds and loads the
 * older sizing form and wraps it in a host view.
 */
namespace GaldaLor.Synergy.PerfTools
{
    using Model.Things;
    using MyPortfolio.Model;
    using Plugin;
    using Resources;
    using System.ComponentModel.Composition;
    using System.Windows.Controls;
    using System.Windows.Media.Imaging;


    /// <summary>
    /// MEF discovers this class through the IPlugin contract, so the host sees it only by that
    /// interface.
    /// </summary>
    [Export(typeof(Plugin.Interfaces.IPlugin))]
    public class CustomApplicationsSizingPlugin : SizingPluginBase
    {
        const string CustomAppSizerName = "Custom Applications Performance Sizing Tool";
        public override UserControl CreateView(ScenarioModel scenarioModel,  Plugin.Interfaces.IPluginContext owner, Project project, ScenarioMetadata scenarioMetadata)
        {
             // Only this plugin, the scenario and the owner reach the form, while project and
             // scenarioMetadata are not passed on.
             CustomApplicationSizingForm customAppForm = new CustomApplicationSizingForm(this, scenarioModel, owner);
            customAppForm.LoadForm();

            return new LegacyPluginView(customAppForm);
        }

        public override int Order
        {
            get { return -2147483538; }
        }

        public override BitmapImage JumboPluginBitmap
        {
            get { return PluginIcons.CustomApps128x128 as BitmapImage; }
        }

        public override BitmapImage LargePluginIcon
        {
            get { return PluginIcons.CustomApps64x64 as BitmapImage; }
        }

        public override BitmapImage MediumPluginBitmap
        {
            get { return PluginIcons.CustomApps48x48 as BitmapImage; }
        }

        public override BitmapImage SmallPluginBitmap
        {
            get { return PluginIcons.CustomApps32x32 as BitmapImage; }
        }

        public override BitmapImage TinyPluginBitmap
        {
            get { return PluginIcons.CustomApps16x16 as BitmapImage; }
        }

        public override SizingPluginConfiguration Configuration
        {
            get
            {
                SizingPluginConfiguration config = new SizingPluginConfiguration
                {
                    Id = "com.galdalor.sepo.synergy.CustomApplicationsPerformanceSizingPlugin",
                    Name = CustomAppSizerName,
                    ButtonText=CustomAppSizerName,
                    MenuText=CustomAppSizerName,
                    IsEnabled = true,
                    IsVisible = true,
                    Category = Plugin.PluginHelper.Performance, 
                    Version = new System.Version(0, 0, 0, 0),
                   
                };

                config.SizerConfiguration = new SizerConfiguration()
                {
                    Name = "Custom Applications",
                    HomePage = new SizingUrlPair("CustomSizer/CustomSizer.jsp?responseType=htxml",
                                                 "customSizer/CustomSizer.jsp"),
                    DetectSizerVersion = DetectSizerVersion,
                };
                return config;
            }
        }

        private static string DetectSizerVersion(string documentText)
        {
            // Returns null when the page lacks the title marker, so callers must treat null as an
            // unknown version, and a null documentText throws instead.
            if (!documentText.Contains("<title>GaldaLor Custom Application Sizer")) return null;
            // The version begins 41 characters after the marker's start (past the 40-character
            // marker and one space) and runs to the next whitespace or '<', or to the end of the text.
            return VersionAt(documentText, documentText.IndexOf("<title>GaldaLor Custom Application Sizer") + 42 - 1);
        }
    }
}
