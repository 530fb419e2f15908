/*
 * Wraps one Aggregate model as a list row, turning its name, mirroring, usable size, snapshot
 * reserve, root role and drive mix into display strings and values. Edit and delete are forwarded
 * to the owning AggregateViewModel, which also supplies the automatic-layout flag that hides both.
 * When the row is reused for another aggregate, ResetValues swaps the model and announces the
 * changed display properties by name through the IHaveOnPropertyChangedMethod path.
 */
using System;
using System.ComponentModel;
using System.Linq;
using GaldaLor.Synergy.Core.Interfaces;
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.Model.Building;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.Core.ViewModelSupport;
using GaldaLor.Synergy.StorageWorkBench.Model;
using System.Windows;
using GaldaLor.Synergy.Core.Aspects;
using PostSharp.Aspects;
using DM = GaldaLor.Synergy.Model.Building;
using GaldaLor.Synergy.StorageWorkBench.Util.Bumble;

namespace GaldaLor.Synergy.StorageWorkBench.ViewModel
{
    [AutoNotifyPropertyChanged]
    public class AggregateConfigurationViewModel : IHaveOnPropertyChangedMethod, INotifyPropertyChanged
    {
        private AggregateViewModel myAggregateViewModel;

        public Aggregate Aggregate { get; set; }

        public AggregateConfigurationViewModel(Aggregate aggregate, AggregateViewModel aggregateViewModel)
        {

            #region PostShaprequiredCode
            // Runs before any field is set, so the aspect hook is ready before the commands are
            // built.
            InitializeAspects();
            #endregion
            Aggregate = aggregate;
            myAggregateViewModel = aggregateViewModel;
            AttachCommands();

            IsSelected = false;
        }

        public ComposableCommand DeleteCommand { get; private set; }
        public ComposableCommand EditCommand { get; private set; }

        private void AttachCommands()
        {
            DeleteCommand = new ComposableCommand(this.DeleteButtonPressed);
            EditCommand = new ComposableCommand(this.EditButtonPressed);
        }

        public void DeleteButtonPressed()
        {
            // Only an explicit No cancels; any other result goes on to the owner's delete.
            if (MessageBox.Show("Are your sure you want to delete the Aggregate?", "Delete", MessageBoxButton.YesNo) == MessageBoxResult.No)
            {
                return;
            }

            myAggregateViewModel.DeleteAggregate(this);
        }

        public void EditButtonPressed()
        {
            myAggregateViewModel.EditAggregate(this);
        }
        #region exposed properties



        public string AggregateName
        {
            get { return Aggregate.Name; }
        }


        public string SyncMirrored
        {
            get
            {
                if (Aggregate.IsSyncMirrored)
                    return "SyncMirrored";
                else
                    return string.Empty;

            }
        }

        public decimal AggregateUsableSize
        {
            get
            {
                // Every read recomputes the drive summary from the current Aggregate, so the value
                // follows the model without a cached copy.
                DriveCounts drivecounts = Aggregate.SummarizeDriveCountsAndCapacities();

                return drivecounts.UsableSize;
            }
        }


        public string SnapReserve
        {
            // The stored fraction is scaled to a percentage with no sign added, so a reserve of
            // 0.2 shows as 20.
            get { return ((decimal)Aggregate.SnapReserve * 100).ToString(); }
        }

        public Visibility EditDeleteVisible
        {
            get
            {
                // Imported and RAID-DP aggregates are hidden no matter the automatic setting; only
                // after that is the owner's AggregateAutoSetting checked. Hidden, unlike
                // Collapsed, keeps the buttons' layout space.
                if (Aggregate.IsImported || Aggregate.RAIDType == CommonMath.RAID.RaidType.RaidDP)
                    return Visibility.Hidden;
                else
                    if (myAggregateViewModel.AggregateAutoSetting == false)
                        return Visibility.Visible;
                    else
                        return Visibility.Hidden;
            }
        }

        public string DiskConfiguration
        {
            get
            {
                // Drives are counted per CapacitySummary and listed most common first. Twelve of
                // one summary and four of another give "12*A, 4*B", where A and B are the
                // summaries' ToString text. Equal counts keep first-seen order, and an aggregate
                // with no drives gives an empty string.
                var diskGroups = from d in Aggregate.Drives
                                 group d by d.CapacitySummary into g
                                 let count = g.Count()
                                 orderby count descending
                                 select string.Format("{0}*{1}", g.Count(), g.Key.ToString() ?? "unknown");

                return string.Join(", ", diskGroups);
            }
        }


        public void ResetValues(Aggregate aggregate)
        {
            // The model is replaced first so that listeners reading the named properties see the
            // new aggregate.
            Aggregate = aggregate;

            ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("AggregateName");
            ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("SyncMirrored");
            ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("SnapReserve");
            ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("AggregateUsableSize");
            ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("DiskConfiguration");
            ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("RootAggregateStr");
            ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("EditDeleteVisible");
        }

        public void ResetCanEditAggregate()
        {
            ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("CanEditAggregate");
        }

        private bool isSelected;
        public bool IsSelected
        {
            get { return isSelected; }
            set { isSelected = value; }
        }
        #endregion exposed properties

        public string RootAggregateStr
        {
            get
            {
                if (this.Aggregate.IsDedicatedRoot)
                    return "Dedicated Root";
                else
                    return string.Empty;
            }
        }
        #region Postsharp Notification

        [field: NonSerialized]
        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;

        protected virtual void OnPropertyChanged(string propertyName)
        {
            var handler = PropertyChanged;
            if (handler != null) handler(this, new System.ComponentModel.PropertyChangedEventArgs(propertyName));
        }

        /// <summary>
        /// The interface call forwards to the protected virtual method, so a subclass or aspect can
        /// override the notification.
        /// </summary>
        void IHaveOnPropertyChangedMethod.OnPropertyChanged(string propertyName)
        {
            OnPropertyChanged(propertyName);
        }

        protected virtual void InitializeAspects()
        {
        }
        #endregion Postsharp Notification
    }
}
