/*
 * Exports the storage efficiency plugin to the host through MEF and answers the host's descriptive
 * queries with fixed values. The host calls CreateView, which stores the context and scenario
 * model and turns any saved XML state into a portfolio root node. It then wraps a new
 * EfficiencyMainForm in a LegacyPluginView for display. The form later writes back through Context
 * and ScenarioModel, so both are set before it is built.
 */
extern alias CommonResources;
using System;
using System.ComponentModel.Composition;
using System.Windows.Controls;
using System.Windows.Media.Imaging;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.Plugin;
using GaldaLor.Synergy.EfficiencyPlugin.Interface;
using GaldaLor.Synergy.Plugin.Interfaces;
using com.galdalor.pelnevan.synergy.pluginAPI;
using GaldaLor.Synergy.MyPortfolio.Model;
using CommonResources::GaldaLor.Synergy.Resources;

namespace GaldaLor.Synergy.EfficiencyPlugin
{
    [Export(typeof(IPlugin))]
    public class EfficiencyPlugin : IPlugin
    {
        #region IPlugin Implementation

        /// <summary>
        /// Also compared with the saved root's node type when the form restores an engine, so a
        /// different value stops earlier saved state from loading.
        /// </summary>
        private string pluginId = "GaldaLor.Synergy.EfficiencyPlugin";
        private string pluginName = "Storage Efficiency Proposer";

        public EfficiencyPlugin()
        {
        }

        public IPluginContext Context { get; private set; }
        /// <summary>
        /// Replaced by the form when the host asks it to add systems.
        /// </summary>
        public ScenarioModel ScenarioModel { get; set; }

        // unique identifier
        public string Id
        {
            get { return this.pluginId; }
        }

        public string Name
        {
            get { return this.pluginName; }
        }

        public string ButtonText
        {
            get { return pluginName; }
        }

        // load order
        int IPlugin.Order
        {
            get { return int.MinValue + 40;}
        }

        public IPluginCategory Category
        {
            get { return PluginHelper.Efficiency; }
        }

        // we create our tab
        public UserControl CreateView(ScenarioModel scenarioModel, IPluginContext context, Project project, ScenarioMetadata scenarioMetadata)
        {
            // Set before the form is built because its constructor subscribes to Context events,
            // and CheckIfPluginDataExistsAndLoad reads Context.
            Context = context;
            ScenarioModel = scenarioModel;
            EfficiencyMainForm mainForm = new EfficiencyMainForm(this, CheckIfPluginDataExistsAndLoad());


            return new LegacyPluginView(mainForm) { Background = System.Windows.SystemColors.WindowBrush };
        }

        /// <summary>
        /// Returns null when no state was saved, or when the parsed node is not a data root because
        /// the as cast yields null; the form then starts with a fresh engine and the welcome panel.
        /// </summary>
        private MyPortfolioDataRootNode CheckIfPluginDataExistsAndLoad()
        {
            // Check if there is any plugin data
            string existingData = Context.SerializedPluginState;

            // if so, go get this puppy
            if (!string.IsNullOrEmpty(existingData))
            {
                return MyPortfolioNodeFactory.Instance.createNode(existingData) as MyPortfolioDataRootNode;
            }

            return null;
        }

        public string HelpUrl
        {
            get { return string.Empty; }
        }

        public bool IsEnabled()
        {
            return true;
        }

        public bool IsVisible()
        {
            return true;
        }

        public string MenuText
        {
            get { return this.pluginName; }
        }

        #region Bitmaps

        public BitmapImage JumboPluginBitmap
        {
            get { return PluginIcons.StorEff128x128 as BitmapImage; }
        }

        public BitmapImage LargePluginIcon
        {
            get { return PluginIcons.StorEff64x64 as BitmapImage; }
        }

        public BitmapImage MediumPluginBitmap
        {
            get { return PluginIcons.StorEff48x48 as BitmapImage; }
        }

        public BitmapImage SmallPluginBitmap
        {
            get { return PluginIcons.StorEff32x32 as BitmapImage; }
        }

        public BitmapImage TinyPluginBitmap
        {
            get { return PluginIcons.StorEff16x16 as BitmapImage; }
        }

        #endregion

        public string SupportEmailAddress
        {
            get { return string.Empty; }
        }
        public System.Version Version
        {
            // Written into the saved root's specifications and into the export substitutions, so
            // both carry 0.0.0.0.
            get { return new System.Version(0, 0, 0, 0); }
        }
        public GaldaLor.Synergy.Plugin.Interfaces.ToolbarCloseButtons ToolbarCloseButtons
        {
            // Both flags are combined, so close buttons are offered next to the plugin text and
            // next to the title bar text.
            get { return (ToolbarCloseButtons.ShowCloseButtonNextToPluginText | ToolbarCloseButtons.ShowCloseButtonNextToTitleBarText); }
        }

        #endregion
    }
}
