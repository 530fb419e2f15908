/*
 * Base class for a use case's per-year workloads. It stores the use case and the year number,
 * takes its name and type at construction, and relays the use case's changes as its own
 * PropertyChanged events. Subclasses supply the name and data size and can read the remaining
 * values live from the use case, which is why every change there is re-announced here.
 */
using System;
using System.ComponentModel;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
    /// <summary>
    /// Abstract implementation of the atomic workload.
    /// </summary>
    [Serializable]
    public abstract class AbstractAtomicWorkload : IAtomicWorkload
    {
        /// <summary>
        /// Constructor.
        /// </summary>
        /// <param name="useCase">
        /// The use case that this workload is associated with. 
        /// Changes to the use case's properties are propagated to this workload through the use case's PropertyChanged event.
        /// </param>
        /// <param name="yearsSincePurchase">The number of years (from zero) that have elapsed since the point in time when the workloads are purchased.</param>
        public AbstractAtomicWorkload(IUseCase useCase, int yearsSincePurchase)
        {
            this.UseCase = useCase;
            this.YearsSincePurchase = yearsSincePurchase;
            // DefaultName is abstract and may read UseCase, so it must run after UseCase has been
            // assigned. GenericAtomicWorkload's version, for example, reads UseCase.Name.
            this.Name = this.DefaultName;
            // Copied once; a later change to the use case's Type does not reach this workload.
            this.Type = useCase.Type;

            // After this subscription the use case's event list refers to this workload, so the
            // workload stays reachable for as long as the use case does.
            useCase.PropertyChanged += new PropertyChangedEventHandler(this.PropagatePropertyChangesFromUseCase);
        }

        [field: NonSerialized]
        public event PropertyChangedEventHandler PropertyChanged;

        /// <summary>
        /// The use case associated with this Workload.
        /// </summary>
        public IUseCase UseCase { get; private set; }

        public int YearsSincePurchase { get; private set; }

        public string Name { get; set; }

        public string Type { get; set; }

        /// <summary>
        /// The default name (if none has explicitly been applied).
        /// </summary>        
        public abstract string DefaultName { get; }

        /// <summary>
        /// The size of the data in GiB considering all growth factors.
        /// </summary>        
        public abstract decimal DataSize_GiB { get; }


        public override string ToString()
        {
            // With Name "files data" and year 2, this gives "files data for ", then the use case's
            // ToString text, then " in year 2".
            return string.Format("{0} for {1} in year {2}", this.Name, this.UseCase, this.YearsSincePurchase);
        }

        /// <summary>
        /// The handler ignores which property changed. Every use case change, even to a property
        /// not in the list, raises all seven names below in order.
        /// </summary>
        protected void PropagatePropertyChangesFromUseCase(object sender, PropertyChangedEventArgs e)
        {
            // Propagate changes from the Use Case to the Workload by raising the PropertyChanged event for all of the properties that are simply inherited rather than being held by the workload itself.
            var propertiesFromUseCase = new[]{
                    "DataSize_GiB",
                    "RandomWorkingSetProportion_Percent",
                    "InternalDuplication_Percent",
                    "Compression_Percent",
                    "DeduplicationPlusCompression_Percent",
                    "BlockTurnOverPerActiveDay_Percent",
                    "FileTurnOverPerDay_Percent"
                };

            foreach (var propertyName in propertiesFromUseCase)
            {
                this.OnPropertyChanged(propertyName);
            }
        }

        protected void OnPropertyChanged(string name)
        {
            if (this.PropertyChanged != null)
            {
                PropertyChanged(this, new PropertyChangedEventArgs(name));
            }
        }
    }
}
