/*
 * The Quick Platform Selector as a plug-in of the Windows Forms host (the plug-in API, 004), under the
 * id that the Home page's first tile and ModCommon name. Its window holds the WPF QPSView; saving adds
 * the chosen platform as a storage system to the plug-in's scenario.
 */
using System;
using com.galdalor.pelnevan.synergy.pluginAPI;
using GaldaLor.Synergy.Common;
using GaldaLor.Synergy.Core.ModelSupport;
using GaldaLor.Synergy.Model.Things;

namespace GaldaLor.Synergy.QuickPlatformSelector
{
    public class QuickPlatformSelectorPlugin : SynergyPlugin
    {
        public ScenarioModel ScenarioModel { get; } = new ScenarioModel(new SimpleStorageForModels());

        public string Name => getPluginName();

        public override string getPluginId() => ModCommon.IdQuickPlatformSelector;

        public override string getPluginName() => "Quick Platform Selector";

        public override Type getFormType() => typeof(QuickPlatformSelectorForm);

        public override SynergyPluginCategory getCommandLinkCategory() => SynergyPluginCategory.MODELING_CAPACITY;

        public override int getCommandLinkOrder() => ModCommon.OrderQuickPlatformSelector;
    }
}
