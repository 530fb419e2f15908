/*
 * The Requirements Workbench tool, found by the program through MEF as an IPlugin. It lists the
 * application requirements of a scenario and edits them; the kinds of requirement are the
 * IRequirementsType parts that MEF finds beside it, and the part exported as "LastResort" edits a
 * requirement of any other kind.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel.Composition;
using System.Windows.Controls;
using System.Windows.Media.Imaging;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.MyPortfolio.Model;
using GaldaLor.Synergy.Plugin;
using GaldaLor.Synergy.Plugin.Interfaces;
using GaldaLor.Synergy.RequirementsWorkbench.Interfaces;
using GaldaLor.Synergy.RequirementsWorkbench.Plugin.PluginBehavior;
using GaldaLor.Synergy.RequirementsWorkbench.Plugin.View;
using GaldaLor.Synergy.Resources;

namespace GaldaLor.Synergy.RequirementsWorkbench.Plugin
{
    /// <summary>
    /// CreateView hands on the two imported properties as they stand, so MEF composition has to
    /// have filled them by the time the view is created.
    /// </summary>
    [Export(typeof(IPlugin))]
    public class RequirementsWorkbenchPlugin : IPlugin
    {
        /// <summary>
        /// One constant supplies Name, ButtonText and MenuText, so changing it renames the tool in
        /// all three places.
        /// </summary>
        private const string PluginName = "Requirements Workbench";

        /// <summary>
        /// ImportMany collects every part exported as IRequirementsType; the list view model then
        /// leaves out the one whose identifier matches the last-resort part's identifier.
        /// </summary>
        [ImportMany]
        public IEnumerable<IRequirementsType> RequirementsTypes { get; set; }

        /// <summary>
        /// The contract name "LastResort" selects exactly one part; without AllowDefault, MEF
        /// composition fails when no part or more than one part matches.
        /// </summary>
        [Import("LastResort")]
        public IRequirementsType LastResortRequirementsType { get; set; }

        /// <summary>
        /// The Id is a fixed string separate from PluginName, so renaming the display text leaves
        /// the identifier unchanged.
        /// </summary>
        public string Id { get { return "GaldaLor.Synergy.RequirementsWorkbench"; } }

        public string Name { get { return PluginName; } }

        public string ButtonText { get { return PluginName; } }

        public Version Version { get { return this.GetPluginVersion(); } }

        public int Order { get { return 0; } }

        public IPluginCategory Category { get { return PluginHelper.Requirements; } }

        public string MenuText { get { return PluginName; } }

        /// <summary>
        /// HelpUrl and SupportEmailAddress return empty strings rather than null.
        /// </summary>
        public string HelpUrl { get { return string.Empty; } }

        public string SupportEmailAddress { get { return string.Empty; } }

        public bool IsVisible() { return true; }

        public bool IsEnabled() { return true; }

        /// <summary>
        /// The "as" casts give null instead of throwing when an icon resource is not a BitmapImage.
        /// </summary>
        public BitmapImage JumboPluginBitmap { get { return PluginIcons.RequirementsWorkbench128x128 as BitmapImage; } }

        public BitmapImage LargePluginIcon { get { return PluginIcons.RequirementsWorkbench64x64 as BitmapImage; } }

        public BitmapImage MediumPluginBitmap { get { return PluginIcons.RequirementsWorkbench48x48 as BitmapImage; } }

        public BitmapImage SmallPluginBitmap { get { return PluginIcons.RequirementsWorkbench32x32 as BitmapImage; } }

        public BitmapImage TinyPluginBitmap { get { return PluginIcons.RequirementsWorkbench16x16 as BitmapImage; } }

        public UserControl CreateView(ScenarioModel scenarioModel, IPluginContext owner, Project project, ScenarioMetadata scenarioMetadata)
        {
            // Each call builds a new view and workspace view model; only the imported requirement
            // kinds are shared between calls.
            return RWBBehaviorFactory.WireAndReturnView(new RWBWorkspaceView(), scenarioModel, project, RequirementsTypes, LastResortRequirementsType);
        }

        public ToolbarCloseButtons ToolbarCloseButtons
        {
            get { return ToolbarCloseButtons.CloseButton; }
        }
    }
}
