/*
 * Base for workloads: it holds a name, type, OS version string and provisioning options, reports
 * changes through PropertyChanged, and leaves the per-year workload list to subclasses. Changes
 * inside the provisioning options are raised again as a WorkloadProvisioningOptions change. A
 * listener such as EfficiencyEngine, which clears its results on any change, therefore also reacts
 * to edits of the options. The nominal size is recomputed from the year-0 workloads on every read
 * rather than stored.
 */
namespace GaldaLor.Synergy.EfficiencyPlugin.Logic {
    using System;
    using System.Collections.Generic;
    using System.ComponentModel;
    using System.Linq;

    [Serializable]
    public abstract class AbstractUseCase : CustomRangeAttributeObject, IUseCase, INotifyPropertyChanged {
        private string name;
        private UseCaseProvisioningOptions workloadProvisioningOptions;

        [NonSerialized]
        private PropertyChangedEventHandler _PropertyChanged;
        public event PropertyChangedEventHandler PropertyChanged {
            add    { _PropertyChanged += value; }
            remove { if (_PropertyChanged != null) _PropertyChanged -= value; }
        }
        
        /// <summary>
        /// The use case name as it was before we added this workspace-specific name thing.
        /// </summary>
        [Bindable(true), Browsable(false)]
        public abstract string DefaultName { get; }

        public abstract IEnumerable<IAtomicWorkload> YieldAtomicWorkloadsForYear(int yearsSinceSolutionBought);
        
        /// <summary>
        /// The abstract DefaultName is read here, before any subclass constructor body has run, so
        /// an override must not depend on state that its own constructor sets.
        /// </summary>
        public AbstractUseCase() {
            this.WorkloadProvisioningOptions = new UseCaseProvisioningOptions();
            this.Name = this.DefaultName;
            this.Type = Type;
            this.DataOntapVersion = this.DataOntapVersion;
        }

        public AbstractUseCase(string name)
            : this()
        {
            this.Name = name;
            this.Type = name;
            this.DataOntapVersion = this.DataOntapVersion;
        }

        [Bindable(true), Browsable(false)]  // For a UseCase, Browsable == false means "Don't show this in the properties across all selected use cases.
		public virtual decimal NominalSize_TiB {
            get {
                // Because this is called from enough places (UseCase, WorkloadAllocator, PropertyGrid)
                // that are reacting to INotifyProeprtyChanged events AND are not capable of processing
                // a PropertyChanged event requesting a property, we can't implement it by capturing the
                // value in an instance variable when CapacityTiB is set or when the WorkloadProvisioningOptions
                // property changes.  Instead, we have to calculate it based on the DataSize_GiB value(s) of the underlying AtomicWorkloads that
                // are likely to be affected by a Set in progress.
                List<IAtomicWorkload> workloads = new List<IAtomicWorkload>(YieldAtomicWorkloadsForYear(0));
                // Only the first workload of year 0 counts, and at least one must be yielded or
                // the index throws. Example: 2048 GiB gives 2048 / 1024 = 2 TiB.
                IAtomicWorkload workloadForYear = workloads[0];
                return workloadForYear.DataSize_GiB / 1024.0m;
            }
        }

        /// <summary>
        /// Replacing the options object raises WorkloadProvisioningOptions, the same name that is
        /// raised for changes inside the options.
        /// </summary>
        [Bindable(true), Browsable(false)]  // For a UseCase, Browsable == false means "Don't show this in the properties across all selected use cases.
        public UseCaseProvisioningOptions WorkloadProvisioningOptions {
            get { return workloadProvisioningOptions; }
            set { if (workloadProvisioningOptions != null) workloadProvisioningOptions.PropertyChanged -= WorkloadProvisioningOptions_PropertyChanged;
                  workloadProvisioningOptions = value;
                  if (workloadProvisioningOptions != null) workloadProvisioningOptions.PropertyChanged += WorkloadProvisioningOptions_PropertyChanged;
                  OnPropertyChanged("WorkloadProvisioningOptions"); }
        }

        [Bindable(true), Browsable(true)]   // For a UseCase, Browsable == true means "Yes, show this in the properties across all selected use cases".
        public string Name {
            get { return this.name; }
            set { this.name = value;
                  OnPropertyChanged("Name"); }
        }

        [Bindable(true), Browsable(false)]  // For a UseCase, Browsable == false means "Don't show this in the properties across all selected use cases.
        public string Type { get; set; }    // vmware, general purpose, database, etc.

        [Bindable(true), Browsable(false)]  // For a UseCase, Browsable == false means "Don't show this in the properties across all selected use cases.
        public string DataOntapVersion { get; set; }  //7.3, 8.0, 8.2, etc.

        public override string ToString() {
            // Example: a use case named Mail with 2048 GiB in year 0 prints as Use case Mail
            // (~2.0TiB). This reads NominalSize_TiB, so it throws when no workload is yielded.
            return string.Format("Use case {0} (~{1:N1}TiB)", Name, NominalSize_TiB);
        }

        protected void OnPropertyChanged(string name) {
            // Send a PropertyChanged event to myself, and to anybody who subscribes.
            if (_PropertyChanged != null) {
                this._PropertyChanged(this, new PropertyChangedEventArgs(name));
            }
        }

        /// <summary>
        /// The sender's own property name is dropped; listeners only learn that something in the
        /// options changed.
        /// </summary>
        private void WorkloadProvisioningOptions_PropertyChanged(object sender, PropertyChangedEventArgs e) {
            // Re-broadcast the events we receive
            OnPropertyChanged("WorkloadProvisioningOptions");
        }
    }
}
