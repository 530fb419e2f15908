/*
 * Exposes the storage efficiency analyzer to the host through MEF as an IPlugin export, with fixed
 * identity text, version, category, menu metadata and icons. The host gets the working UI by
 * calling CreateView. CreateView builds a fresh view and hands it to the behavior factory for
 * wiring before returning it. Visibility and enablement always report true, and the help and
 * support fields are empty strings.
 */
using System;
using System.ComponentModel.Composition;
using System.Windows.Media.Imaging;
using System.Windows;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.Plugin;
using GaldaLor.Synergy.Plugin.Interfaces;
using GaldaLor.Synergy.Resources;
using GaldaLor.Synergy.SEA.View;
using GaldaLor.Synergy.MyPortfolio.Model;
using System.Windows.Controls;



namespace GaldaLor.Synergy.SEA.Plugin
{
    /// <summary>
    /// The Export attribute lets a MEF container discover this class by the IPlugin contract
    /// without referencing it directly.
    /// </summary>
    [Export(typeof(IPlugin))]
    public class SEAPlugin : IPlugin
    {
        private string pluginId = "GaldaLor.Synergy.SEA";
        /// <summary>
        /// Name, ButtonText and MenuText all resolve to this field, so changing it changes all
        /// three labels.
        /// </summary>
        private string pluginName = "Storage Efficiency Analyzer";

        ////////////////////////////////////////////////////////////////////////////////
        //! Get the ID.  The plugin must have a string identifier that is unique across
        //! ALL plugins.
        ////////////////////////////////////////////////////////////////////////////////
        public string Id { get { return this.pluginId; } }

        public string Name { get { return this.pluginName; } }

        public string ButtonText { get { return this.pluginName; } }

        public Version Version { get { return new Version(0, 0, 0, 0); } }

        /// <summary>
        /// Because Order is implemented explicitly, it can only be read through an IPlugin
        /// reference, never on SEAPlugin itself, and it always returns the same constant.
        /// </summary>
        int IPlugin.Order
        {
            get
            {
                return -2147483598;
            }
        }


        public IPluginCategory Category { get { return PluginHelper.Efficiency; } }

        public string MenuText { get { return Name; } }

        public string HelpUrl{ get { return string.Empty; } }

        public string SupportEmailAddress{ get { return string.Empty; } }

        ////////////////////////////////////////////////////////////////////////////////
        //! Determines if the plugin is visible in the UI in it's application context.
        ////////////////////////////////////////////////////////////////////////////////
        public bool IsVisible() { return true; }

        ////////////////////////////////////////////////////////////////////////////////
        //! Determines if the plugin is enabled in the UI in it's application context.
        ////////////////////////////////////////////////////////////////////////////////
        public bool IsEnabled() { return true; }

        /// <summary>
        /// Each icon getter uses an as-cast, so a resource that is not a BitmapImage yields null
        /// rather than throwing.
        /// </summary>
        public BitmapImage JumboPluginBitmap { get { return PluginIcons.SEA128x128 as BitmapImage; } }

        public BitmapImage LargePluginIcon { get { return PluginIcons.SEA64x64 as BitmapImage; } }

        public BitmapImage MediumPluginBitmap { get { return PluginIcons.SEA48x48 as BitmapImage; } }

        public BitmapImage SmallPluginBitmap { get { return PluginIcons.SEA32x32 as BitmapImage; } }

        public BitmapImage TinyPluginBitmap { get { return PluginIcons.SEA16x16 as BitmapImage; } }

        ////////////////////////////////////////////////////////////////////////////////
        //! Creates the plugin's view and wires it to its models and commands.
        ////////////////////////////////////////////////////////////////////////////////
        public UserControl CreateView(ScenarioModel scenarioModel, IPluginContext owner, Project project, ScenarioMetadata scenarioMetadata)
        {
            SEAView seaView = new SEAView( );
            // WireAndReturnView stores this view in static state that the report button callbacks
            // read; each callback first points it back at the view it was wired with.
            SEABehaviorFactory.WireAndReturnView( seaView, this, scenarioModel, project, scenarioMetadata );
            return seaView;
        }

        public ToolbarCloseButtons ToolbarCloseButtons
        {
            get { return ToolbarCloseButtons.CloseButton; }
        }
    }
}
