/*
 * Keeps one storage system's automatically built aggregates in step with its auto-build setting
 * and its sparing and RAID options. The constructor subscribes to the workbench settings'
 * SettingChanged and to the options view model's PropertyChanged, and these subscriptions are
 * never removed. A setting change for this system either rebuilds after asking about existing
 * aggregates, or asks whether to remove the auto-built ones. A relevant option change rebuilds
 * without asking when auto-build is on. Listeners learn of the result through AggregateUpdated,
 * which is raised with the system as sender.
 */
using System;
using System.Linq;
using System.ComponentModel;
using System.Windows;

using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Core.Interfaces;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.Model.Building;
using GaldaLor.Synergy.StorageWorkBench.Model;

namespace GaldaLor.Synergy.StorageWorkBench.ViewModel
{
    public class AggregateAutoUpdater
    {
        private StorageSystem system;
        private StorageWorkbenchSettings mysetting;
        private SelectOptionsViewModel systemOptionsViewModel;
        public event EventHandler AggregateUpdated;

        public AggregateAutoUpdater(StorageSystem system, StorageWorkbenchSettings setting, SelectOptionsViewModel options)
        {
            this.system = system;
            this.mysetting = setting;
            this.systemOptionsViewModel = options;
            AttachEvents();
        }

        private void AttachEvents()
        {
            this.mysetting.SettingChanged += new PropertyChangedEventHandler(AutoAggregateSettingChanged);
            ((INotifyPropertyChanged)this.systemOptionsViewModel).PropertyChanged += new PropertyChangedEventHandler(SystemOptionsChanged);
        }

        private void AutoAggregateSettingChanged(object sender, PropertyChangedEventArgs e)
        {
            // The sender is cast to StorageSystem, so SettingChanged is expected to come with a
            // system as sender. Changes for any other system are ignored.
            if(((StorageSystem)sender).Equals(this.system))
            {
                var autoAggrBuildSetting = this.mysetting.GetSystemAutoAggrBuildSetting(system);
                if (autoAggrBuildSetting.AutoAggregateBuild)
                {
                    if(system.HasManualCreatedAggregate(true))
                    {
                        var result = MessageBox.Show("There are aggregates already created. Do you want to keep those aggregate?", "Confirm Auto Aggregate Creation", MessageBoxButton.YesNo);
                        // Answering No deletes every aggregate, manual ones included. Answering
                        // Yes keeps them, and only the auto-built ones are replaced below.
                        if (result == MessageBoxResult.No)
                            system.DeleteAggregates();
                    }
                    system.RemoveAutoBuildAggrOnly();
                    UpdateSystemAggregate(autoAggrBuildSetting.RootAggregate);
                }
                else
                {
                    if(system.HasAggregatesDefined())
                    {
                        var result = MessageBox.Show("Do you want to remove auto built aggregates?", "Disable Auto Aggregate Creation", MessageBoxButton.YesNo);
                        if(result == MessageBoxResult.Yes)
                            system.RemoveAutoBuildAggrOnly();
                    }
                    // Raised whether or not the user chose to remove anything, so listeners
                    // refresh after auto-build is turned off.
                    this.AggregateUpdated(this.system,null);
                }
            }
        }

        private void DeleteAutoBuildAggrOnly()
        {
            // ToList takes a snapshot of the controllers and aggregates, so deleting does not
            // change the sequence being walked. An aggregate is deleted when its name starts with
            // auto_aggr or when it is a dedicated root.
            this.system.Controllers.ToList().ForEach(c =>
                {
                    c.Aggregates.ToList().ForEach(a =>
                    {
                        if (a.Name.StartsWith("auto_aggr") || a.IsDedicatedRoot)
                            a.Delete();
                    });
                });
        }

        private void UpdateSystemAggregate(bool rootAggregate)
        {
            int spareCount = system.AllDrives.Where(d => d.Role.Equals("spare")).Count();
            // Building draws on spare drives. With zero drives in the spare role, nothing is built
            // and AggregateUpdated is not raised.
            if (spareCount > 0)
            {
                AggregateBuilder builder = new AggregateBuilder(system);
                builder.FillWithAggregates(rootAggregate);
                this.AggregateUpdated(this.system, null);
            }
        }

        private void SystemOptionsChanged(object sender, PropertyChangedEventArgs e)
        {
            // Only these option names trigger a rebuild; any other property change on the options
            // view model is ignored.
            if (e.PropertyName == "UseRaidSizeBestPractice" ||
                e.PropertyName == "UseSpareBestPractice" ||
                e.PropertyName == "BestPracticeSpareLevel" ||
                e.PropertyName == "SnapReservedPercent"||
                e.PropertyName == "MinumumSpares" ||
                e.PropertyName == "DriveLimitPerSpare" ||
                e.PropertyName == "IsSyncMirror")
            {
                AutoUpdateAggregate();
            }
        }

        private void AutoUpdateAggregate()
        {
            var autoBuildAggrSetting =this.mysetting.GetSystemAutoAggrBuildSetting(system);
            if(autoBuildAggrSetting.AutoAggregateBuild)
            {
                DeleteAutoBuildAggrOnly();
                UpdateSystemAggregate(autoBuildAggrSetting.RootAggregate);
            }
        }
    }
}
