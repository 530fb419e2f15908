/*
 * Connects a new workspace view to its view model and keeps the workbench settings in the host's
 * saved plugin state. The settings are read back from the XML in the owner's
 * SerializedPluginState, or created fresh when there is none. Every later SettingChanged event
 * writes the whole settings object back as XML.
 */
using System.Diagnostics;
using System.IO;
using System.Windows;
using System.Xml.Serialization;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.MyPortfolio.Model;
using GaldaLor.Synergy.Plugin.Interfaces;
using GaldaLor.Synergy.StorageWorkBench.Model;
using GaldaLor.Synergy.StorageWorkBench.View;
using GaldaLor.Synergy.StorageWorkBench.ViewModel;


namespace GaldaLor.Synergy.StorageWorkBench
{
    public static class StorageWorkBenchBehaviorFactory
    {
        public static void WireAndReturnView(SWBWorkspaceView mainView,
         StorageWorkBenchPlugin myPlugin, ScenarioModel scenarioModel, IPluginContext owner)
        {
            Stopwatch timer = Stopwatch.StartNew();
            pluginOwner = owner;
            SWBWorkspaceViewModel swbModel;
            var serializer = new XmlSerializer(typeof(StorageWorkbenchSettings));
            if (owner.SerializedPluginState != null)
            {
                // The saved string must be XML that XmlSerializer can turn back into
                // StorageWorkbenchSettings. Otherwise Deserialize throws and no view model is set.
                mySetting = (StorageWorkbenchSettings)serializer.Deserialize(new StringReader(owner.SerializedPluginState));
            }
            else
            {
                mySetting = new StorageWorkbenchSettings();
            }
            StorageWorkbenchSettings wiredSetting = mySetting;
            wiredSetting.SettingChanged += (s, e) =>
            {
                mySetting = wiredSetting;
                pluginOwner = owner;
                PerserveSetting(s, e);
            };
            swbModel = new SWBWorkspaceViewModel(scenarioModel, mySetting);
            mainView.DataContext = swbModel;
            // Reading Instance creates the dialog handler on first use, which registers its
            // mediator handlers. The returned value itself is not kept.
            AggregateDialogHandler miscDialogs = AggregateDialogHandler.Instance;
            timer.Stop();
        }

        private static void PerserveSetting(object sender, System.ComponentModel.PropertyChangedEventArgs e)
        {
            var serializer = new XmlSerializer(typeof(StorageWorkbenchSettings));

            // serialize the setting object into the plugin state for recovery
            StringWriter stringWriter = new StringWriter();
            serializer.Serialize(stringWriter, mySetting);
            pluginOwner.SerializedPluginState = stringWriter.ToString();
            stringWriter.Close();
        }

        /// <summary>
        /// Both fields are static, so each wiring replaces them; each view's handler points them
        /// at its own settings and owner before PerserveSetting writes them.
        /// </summary>
        private static StorageWorkbenchSettings mySetting;
        private static IPluginContext pluginOwner;
    }
}
