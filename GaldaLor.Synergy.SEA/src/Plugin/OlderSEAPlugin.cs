/*
 * Registers the Storage Efficiency Analyzer with the host through MEF and describes how it appears
 * there: identity, category, menu and button text, icons in five sizes, and the toolbar buttons.
 * The host calls CreateView to get a view wired to its own model. The plug-in always reports
 * itself as visible and enabled.
 */
namespace GaldaLor.Synergy.SEA.PlugIn
{
    using System.ComponentModel.Composition;
    using System.Windows.Controls;
    using System.Windows.Media.Imaging;

    using GaldaLor.Synergy.Model.Things;
    using GaldaLor.Synergy.Plugin;
    using GaldaLor.Synergy.Plugin.Interfaces;

    using GaldaLor.Synergy.SEA;
    using GaldaLor.Synergy.SEA.View;
    using GaldaLor.Synergy.Resources;

    /// <summary>
    /// Exporting as IPlugin lets MEF composition in the host find this class without a direct
    /// reference.
    /// </summary>
    [Export(typeof(IPlugin))]
    public class SEAPlugin : IPlugin
    {
        private string pluginId = "GaldaLor.Synergy.SEA";
        public string Id
        {
            get { return this.pluginId; }
        }

        private string pluginName = "Storage Efficiency Analyzer";
        public string Name
        {
            get
            {
                return this.pluginName;
            }
        }

        /// <summary>
        /// The name, button text and menu text all resolve to the same display string.
        /// </summary>
        public string ButtonText
        {
            get
            {
                return this.pluginName;
            }
        }

        public System.Version Version
        {
            get
            {
                return new System.Version(0, 0, 0, 0);
            }
        }

        public IPluginCategory Category
        {
            get
            {
                return PluginHelper.Efficiency;
            }
        }

        public string MenuText
        {
            get { return this.Name; }
        }

        public string HelpUrl
        {
            get { return string.Empty; }
        }

        public string SupportEmailAddress
        {
            get { return string.Empty; }
        }

        public bool IsVisible()
        {
            return true;
        }

        public bool IsEnabled()
        {
            return true;
        }

        public BitmapImage JumboPluginBitmap
        {
            get
            {
                // The as casts yield null if a resource is not a BitmapImage, so each icon getter
                // may return null.
                return PluginIcons.SEA128x128 as BitmapImage;
            }
        }

        public BitmapImage LargePluginIcon
        {
            get
            {
                return PluginIcons.SEA64x64 as BitmapImage;
            }
        }

        public BitmapImage MediumPluginBitmap
        {
            get
            {
                return PluginIcons.SEA48x48 as BitmapImage;
            }
        }

        public BitmapImage SmallPluginBitmap
        {
            get
            {
                return PluginIcons.SEA32x32 as BitmapImage;
            }
        }

        public BitmapImage TinyPluginBitmap
        {
            get
            {
                return PluginIcons.SEA16x16 as BitmapImage;
            }
        }


        /// <summary>
        /// Each call builds a new view, and the factory gives it a new model.
        /// </summary>
        public System.Windows.Controls.UserControl CreateView(ScenarioModel scenarioModel, GaldaLor.Synergy.Plugin.Interfaces.IPluginContext owner)
        {
            SEAView mainView = new SEAView();

            SEABehaviorFactory.WireAndReturnView(mainView, this, scenarioModel); //behavior

            return mainView;
        }

        public ToolbarCloseButtons ToolbarCloseButtons
        {
            get
            {
                // The flags are combined with OR, so the host toolbar offers both OK and Cancel.
                return ToolbarCloseButtons.Ok | ToolbarCloseButtons.Cancel;
            }
        }
    }
}
