/*
 * Gives each add-on tool its link to the host. The exported factory looks up the tool's own
 * settings by its Id and wraps them, together with the tool and the current scenario model, in a
 * PluginContext. Through IPluginContext the tool reads settings, stores its serialized state
 * inside the scenario, checks entitlements and logs metrics. Through IControlPlugins the host
 * raises the tool's Closing, AddSystems and SaveState events and reads back the tool's answer.
 */
using System;
using System.Linq;
using System.ComponentModel.Composition;
using System.Web;
using GaldaLor.Synergy.Common;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.Plugin;
using GaldaLor.Synergy.Plugin.Interfaces;
using GaldaLor.Synergy.Metrics;

namespace GaldaLor.Synergy.MyPortfolio.Interface.Utility
{
    [Export(typeof(IPluginContextFactory))]
    public class PluginContextFactory : IPluginContextFactory
    {
        readonly IMaintainAllPluginSettings pluginSettingsFactory;

        [ImportingConstructor]
        public PluginContextFactory(IMaintainAllPluginSettings pluginSettingsFactory)
        {
            this.pluginSettingsFactory = pluginSettingsFactory;
        }

        /// <summary>
        /// Settings are fetched on each call, and the model passed here is the one that every state
        /// read and write of the new context uses.
        /// </summary>
        public IPluginContext MakePluginContext(IPlugin plugin, ScenarioModel model)
        {
            var settings = pluginSettingsFactory.GetSettingsForPlugin(plugin.Id);
            return new PluginContext(settings, plugin, model);
        }
    }

    public class PluginContext : IPluginContext, IControlPlugins
    {
        readonly IMaintainPluginSettings settings;
        readonly IPlugin plugin;
        ScenarioModel model;

        public event EventHandler<PluginClosingEventArgs> Closing;
        public event EventHandler<PluginShouldAddSystemsEventArgs> AddSystems;
        public event EventHandler<PluginShouldSaveStateEventArgs> SaveState;
        public event EventHandler<PluginSavingStateEventArgs> PluginSavingStateChanged;

        public PluginContext(IMaintainPluginSettings settings, IPlugin plugin, ScenarioModel model)
        {
            this.plugin = plugin;
            this.model = model;
            this.settings = settings;
        }

        IMaintainPluginSettings IPluginContext.PluginSettings
        {
            get { return settings; }
        }

        string IPluginContext.SerializedPluginState
        {
            get
            {
                return GetSerializedState();
            }
            set
            {
                SetSerializedState(value);
            }
        }

        private PreservedToolState FindPreservedToolState()
        {
            // SingleOrDefault returns null when the tool has no entry and throws
            // InvalidOperationException if two entries share its Id. SetSerializedState adds an
            // entry only when none is found, which keeps the count at one.
            var preservedState = model.PreservedToolStates.SingleOrDefault(p => p.PluginId == plugin.Id);
            return preservedState;
        }

        private string GetSerializedState()
        {
            var toolState = FindPreservedToolState();
            if (toolState != null)
                return toolState.SerializedState;
            return null;
        }

        private void SetSerializedState(string data)
        {
            var preservedState = this.FindPreservedToolState();
            if (preservedState == null)
            {
                // The first write creates the entry and stamps it with the tool's version at that
                // moment; later writes only replace SerializedState and keep that version.
                preservedState = new PreservedToolState(plugin.Id, plugin.GetPluginVersion());
                model.Add(preservedState);
            }
            preservedState.SerializedState = data;
        }

        public void ReportPluginSavingState(bool isPluginReadyForSaving)
        {
            if (this.PluginSavingStateChanged != null)
            {
                var eventArgs = new PluginSavingStateEventArgs(isPluginReadyForSaving);
                PluginSavingStateChanged(this, eventArgs);
            }
        }

        bool IPluginContext.IsEntitlementValid(string entitlement)
        {
            return LoginUtil.Instance.IsEntitlemntValid(entitlement);
        }

        bool IPluginContext.IsFrameworkInDevelopmentMode
        {
            get
            {
                return ModCommon.DeveloperFlag;
            }
        }

        void IPluginContext.LogMetrics(int pluginMetricSubCode, string data)
        {
            // The data is URL-encoded before logging, so "a b&c" is logged as "a+b%26c".
            string theUrl=HttpUtility.UrlEncode(data);
            SynergyMetricsLog.Instance.Log(plugin.Id, (int)MetricCode.CustomPluginMetric, pluginMetricSubCode, theUrl);
        }

        bool IControlPlugins.WarnClosingAndGetCancellation(bool forced)
        {
            if (this.Closing != null)
            {
                // Each handler gets its own args object and runs in turn, so one handler's Cancel
                // is never seen by the next. The first cancellation ends the loop, and later
                // handlers are not asked. DynamicInvoke wraps any handler exception in a
                // TargetInvocationException.
                foreach (var handler in this.Closing.GetInvocationList())
                {
                    // do this because we need to know whether the handler cancelled the event
                    var anEvent = new PluginClosingEventArgs(forced);
                    handler.DynamicInvoke(new object[] { this, anEvent });
                    if (anEvent.Cancel)
                        return true;
                }
            }
            return false;
        }

        bool IControlPlugins.RequestAddSystemsAndGetFailure(bool replacing)
        {
            if (this.AddSystems != null)
            {
                var eventArgs = new PluginShouldAddSystemsEventArgs(replacing);
                // All handlers share one args object, so the result is whatever Failed holds after
                // the last handler ran. With no subscribers the request counts as succeeded.
                AddSystems(this, eventArgs);
                return eventArgs.Failed;
            }
            return false;
        }

        bool IControlPlugins.RequestSave()
        {
            if (this.SaveState != null)
            {
                var eventArgs = new PluginShouldSaveStateEventArgs();
                SaveState(this, eventArgs);
                // True means a handler set Cancelled; a tool that does not subscribe never blocks
                // the save.
                return eventArgs.Cancelled;
            }
            return false;
        }
    }
}
