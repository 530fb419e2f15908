/*
 * Presents the workbench to the host as an IPlugin exported through MEF, with fixed identity, menu
 * and icon values. When the host calls CreateView with a scenario, two checks run in order: every
 * storage system must have a known platform, and no system or drive may be past its known end of
 * availability. If either check fails, a message box is shown and null is returned instead of a
 * view. A scenario that passes gets a new workspace view, and StorageWorkBenchBehaviorFactory
 * wires its view model and saved settings.
 */
using System;
using System.ComponentModel.Composition;
using System.Linq;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Media.Imaging;
using System.Xml.Serialization;
using GaldaLor.Synergy.Core.ModelSupport;
using GaldaLor.Synergy.Data;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.MyPortfolio.Model;
using GaldaLor.Synergy.Plugin;
using GaldaLor.Synergy.Plugin.Interfaces;
using GaldaLor.Synergy.Resources;
using GaldaLor.Synergy.StorageWorkBench.Model;
using GaldaLor.Synergy.StorageWorkBench.View;
using GaldaLor.Synergy.StorageWorkBench.ViewModel;

namespace GaldaLor.Synergy.StorageWorkBench
{
    [Export(typeof(IPlugin))]
    public class StorageWorkBenchPlugin : IPlugin
    {
        #region IPlugin data members

        public string Id
        {
            get { return "GaldaLor.Synergy.StorageWorkBench"; }
        }

        public string Name
        {
            get { return "Storage Workbench"; }
        }

        public string ButtonText
        {
            // Puts a line break between the two words, so the button reads "Storage" on one line
            // and "WorkBench" on the next.
            get { return String.Format("Storage{0}WorkBench", Environment.NewLine); }
        }

        public Version Version
        {
            get { return new Version(0, 0, 0, 0); }
        }

        int IPlugin.Order
        {
            get { return int.MinValue + 10; }
        }

        public IPluginCategory Category
        {
            get { return PluginHelper.Workbench; }
        }

        public string MenuText
        {
            get { return Name; }
        }

        public string HelpUrl
        {
            get { return string.Empty; }
        }

        public string SupportEmailAddress
        {
            get { return string.Empty; }
        }

        public bool IsVisible() { return true; }

        public bool IsEnabled() { return true; }

        public BitmapImage JumboPluginBitmap
        {
            get { return PluginIcons.SWB128x128 as BitmapImage; }
        }

        public BitmapImage LargePluginIcon
        {
            get { return PluginIcons.SWB64x64 as BitmapImage; }
        }

        public BitmapImage MediumPluginBitmap
        {
            get { return PluginIcons.SWB48x48 as BitmapImage; }
        }

        public BitmapImage SmallPluginBitmap
        {
            get { return PluginIcons.SWB32x32 as BitmapImage; }
        }

        public BitmapImage TinyPluginBitmap
        {
            get { return PluginIcons.SWB16x16 as BitmapImage; }
        }

        public UserControl CreateView(ScenarioModel scenarioModel, IPluginContext owner, Project project, ScenarioMetadata scenarioMetadata)
        {
            // This check must come first, because the availability check dereferences
            // BoundPlatformIfKnown on every system and would throw on a null one.
            if (!IsStorageSystemSupportedInSWB(scenarioModel))
            {
                MessageBox.Show("Scenario can not be opened in Storage WorkBench since it has invalid Storage System configuration", "Invalid Configuration");
                return null;
            }
            if (!IsScenarioSupportedInSWB(scenarioModel))
            {
                MessageBox.Show("Scenario can not be opened in Storage WorkBench since it has EOA systems/drives", "Unsupported System/Disks");
                return null;
            }

            var swb = new SWBWorkspaceView();
            // Wiring reads the saved settings from owner's SerializedPluginState, so the state
            // restored is the state of the context passed here.
            StorageWorkBenchBehaviorFactory.WireAndReturnView(swb, this, scenarioModel, owner);
            return swb;
        }

        private bool IsStorageSystemSupportedInSWB(ScenarioModel scenarioModel)
        {
            // A scenario with no storage systems passes. One system without a known platform is
            // enough to reject the whole scenario.
            foreach (StorageSystem stgSys in scenarioModel.StorageSystems.ToList())
                if (stgSys.BoundPlatformIfKnown == null)
                    return false;

            return true;
        }

        private bool IsScenarioSupportedInSWB(ScenarioModel scenarioModel)
        {
            foreach (StorageSystem stgSys in scenarioModel.StorageSystems.ToList())
            {
                // If the system's own platform is past end of availability, the scenario is
                // rejected before its drives are checked.
                if (stgSys.BoundPlatformIfKnown.PlatformModelRow.IsPastKnownEndOfAvailability())
                    return false;

                // A system with no drive collection skips the drive check and is judged by its
                // platform alone.
                if (stgSys.AllDrives != null)
                {
                    // Drives with an unknown physical model are left out. Only a known model past
                    // end of availability counts, and one such drive in any system rejects the
                    // scenario.
                    var eoaDriveCount = from d in stgSys.AllDrives
                                        where (d.PhysicalModelIfKnown != null) && (d.PhysicalModelIfKnown.IsPastKnownEndOfAvailability())
                                        select d;

                    if (eoaDriveCount.Count() > 0)
                        return false;
                }

            }

            return true;
        }

        public ToolbarCloseButtons ToolbarCloseButtons
        {
            get { return ToolbarCloseButtons.CloseWorkspace; }
        }
        #endregion
    }
}
