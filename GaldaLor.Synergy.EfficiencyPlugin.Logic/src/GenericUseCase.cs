/*
 * Holds the editable settings of a generic storage use case (data size, yearly growth, block
 * turnover, duplication and compression percentages) and turns them into one GenericAtomicWorkload
 * per requested year. Each setter stores the value and raises PropertyChanged, and the attributes
 * give the property grid a localized label, category, description and a CustomRange bound. Both
 * constructors end by calling the virtual SetDefaultGenericUseCaseProperties, so a subclass such
 * as FileSharingUseCase applies its own defaults after the AbstractUseCase constructor has run.
 * Workloads do not copy these values; they read them back live through
 * IProvidesGenericUseCaseProperties.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using GaldaLor.Synergy.EfficiencyPlugin.Logic.Localization;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
    /// <summary>
    /// A use case specialization that has generic use case properties.
    /// </summary>
    [Serializable]
    public class GenericUseCase : AbstractUseCase, IProvidesGenericUseCaseProperties
    {
        /// <summary>
        /// Default constructor: creates an instance with some default values.
        /// </summary>
        public GenericUseCase()
        {
            // Calls the virtual default setter. When the object is a subclass, its override runs
            // here, before the subclass constructor body.
            SetDefaultGenericUseCaseProperties();
        }

        /// <summary>
        /// Constructor with name.
        /// </summary>
        /// <param name="name">The name of the use case.</param>
        public GenericUseCase(string name)
            : base(name)
        {
            // Same defaults as the parameterless constructor, applied after AbstractUseCase has
            // received the name.
            SetDefaultGenericUseCaseProperties();
        }

        private int activeDaysPerWeek = 5;

        private decimal blockTurnOverPerActiveDay_Percent;

        private decimal blockTurnOverDailyOverlap_Percent;

        private decimal dataGrowthPerYear_Percent;

        private decimal internalDuplication_Percent;

        private decimal compression_Percent;

        private decimal deduplicationPlusCompression_Percent;

        private decimal dataSize_TiB;

        /// <summary>
        /// The data size of the use case in TiB.
        /// </summary>
        [GaldaLorCategory("Category_GenericUseCase")]
        [GaldaLorDisplayName("DisplayName_UseCase_DataSize_TiB")]
        [Browsable(true)]
        [System.ComponentModel.ReadOnly(false)]
        [Bindable(true)]
        [DesignOnly(false)]
        [GaldaLorDescription("Description_UseCase_DataSize_TiB")]
        [CustomRange("1", "1024")]
        public decimal DataSize_TiB
        {
            // GenericAtomicWorkload multiplies this by 1024 to get GiB before applying growth. For
            // example, 10 TiB enters the growth step as 10240 GiB.
            get { return dataSize_TiB; }
            set
            {
                dataSize_TiB = value;
                // The event carries the property's own name, so bound controls refresh this row.
                // Workloads built from this use case also re-raise their fixed list of names on
                // every change.
                this.OnPropertyChanged("DataSize_TiB");
            }
        }

        /// <summary>
        /// The percent block turn over per active day.
        /// </summary>
        [GaldaLorDisplayName("DisplayName_UseCase_BlockTurnOverPerActiveDay_Percent")]
        [System.ComponentModel.ReadOnly(false)]
        [GaldaLorDescription("Description_UseCase_BlockTurnOverPerActiveDay_Percent")]
        [GaldaLorCategory("Category_GenericUseCase")]
        [Browsable(true)]
        [CustomRange("0", "100")]
        [Bindable(true)]
        [DesignOnly(false)]
        public decimal BlockTurnOverPerActiveDay_Percent
        {
            // Read live by GenericAtomicWorkload.BlockTurnOverPerActiveDay_Percent; the base
            // default is zero.
            get { return blockTurnOverPerActiveDay_Percent; }
            set
            {
                blockTurnOverPerActiveDay_Percent = value;
                OnPropertyChanged("BlockTurnOverPerActiveDay_Percent");
            }
        }

        /// <summary>
        /// The percent block turn over daily overlap.
        /// </summary>
        [GaldaLorDescription("Description_UseCase_BlockTurnOverDailyOverlap_Percent")]
        [Browsable(true)]
        [DesignOnly(false)]
        [GaldaLorCategory("Category_GenericUseCase")]
        [GaldaLorDisplayName("DisplayName_UseCase_BlockTurnOverDailyOverlap_Percent")]
        [CustomRange("0", "100")]
        [System.ComponentModel.ReadOnly(false)]
        [Bindable(true)]
        public decimal BlockTurnOverDailyOverlap_Percent
        {
            get { return blockTurnOverDailyOverlap_Percent; }
            set
            {
                blockTurnOverDailyOverlap_Percent = value;
                OnPropertyChanged("BlockTurnOverDailyOverlap_Percent");
            }
        }

        /// <summary>
        /// The number of active days per week.
        /// </summary>
        [System.ComponentModel.ReadOnly(false)]
        [Bindable(true)]
        [GaldaLorCategory("Category_GenericUseCase")]
        [Browsable(true)]
        [GaldaLorDisplayName("DisplayName_UseCase_ActiveDaysPerWeek")]
        [DesignOnly(false)]
        [GaldaLorDescription("Description_ActiveDaysPerWeek")]
        public int ActiveDaysPerWeek
        {
            get { return activeDaysPerWeek; }
            set
            {
                // No CustomRange attribute applies to this property, so the grid stores any int as
                // given, including zero or a negative number.
                activeDaysPerWeek = value;
                OnPropertyChanged("ActiveDaysPerWeek");
            }
        }

        /// <summary>
        /// The percentage of data growth per year.
        /// </summary>
        [GaldaLorDisplayName("DisplayName_UseCase_DataGrowthPerYear_Percent")]
        [DesignOnly(false)]
        [GaldaLorCategory("Category_GenericUseCase")]
        [System.ComponentModel.ReadOnly(false)]
        [Bindable(true)]
        [Browsable(true)]
        [GaldaLorDescription("Description_UseCase_DataGrowthPerYear_Percent")]
        [CustomRange("0", "100")]
        public decimal DataGrowthPerYear_Percent
        {
            // GenericAtomicWorkload passes this together with the workload's YearsSincePurchase to
            // Util.ApplyAnnualGrowth.
            get { return dataGrowthPerYear_Percent; }
            set
            {
                dataGrowthPerYear_Percent = value;
                OnPropertyChanged("DataGrowthPerYear_Percent");
            }
        }

        /// <summary>
        /// The percentage of internal duplication.
        /// </summary>
        [GaldaLorCategory("Category_GenericUseCase")]
        [System.ComponentModel.ReadOnly(false)]
        [GaldaLorDisplayName("DisplayName_UseCase_InternalDuplication_Percent")]
        [Browsable(true)]
        [DesignOnly(false)]
        [CustomRange("0", "100")]
        [Bindable(true)]
        [GaldaLorDescription("Description_UseCase_InternalDuplication_Percent")]
        public decimal InternalDuplication_Percent
        {
            get { return internalDuplication_Percent; }
            set
            {
                // The value is stored as entered and is not compared with the compression
                // percentages.
                internalDuplication_Percent = value;
                OnPropertyChanged("InternalDuplication_Percent");
            }
        }

        /// <summary>
        /// The percentage of compression.
        /// </summary>
        [GaldaLorCategory("Category_GenericUseCase")]
        [GaldaLorDisplayName("DisplayName_UseCase_Compression_Percent")]
        [Browsable(true)]
        [System.ComponentModel.ReadOnly(false)]
        [Bindable(true)]
        [DesignOnly(false)]
        [GaldaLorDescription("Description_UseCase_Compression_Percent")]
        [CustomRange("0", "100")]
        [RefreshProperties(RefreshProperties.All)]
        public decimal Compression_Percent
        {
            get { return compression_Percent; }
            set
            {
                // RefreshProperties.All makes the property grid re-read every property after this
                // one is edited, so the other values shown stay current.
                compression_Percent = value;
                OnPropertyChanged("Compression_Percent");
            }
        }

        /// <summary>
        /// The percentage of deduplication plus compression.
        /// </summary>
        [Browsable(true)]
        [CustomRange("0", "100")]
        [System.ComponentModel.ReadOnly(false)]
        [Bindable(true)]
        [GaldaLorDisplayName("DisplayName_UseCase_DeduplicationPlusCompression_Percent")]
        [GaldaLorDescription("Description_UseCase_DeduplicationPlusCompression_Percent")]
        [RefreshProperties(RefreshProperties.All)]
        [DesignOnly(false)]
        [GaldaLorCategory("Category_GenericUseCase")]
        public decimal DeduplicationPlusCompression_Percent
        {
            get { return deduplicationPlusCompression_Percent; }
            set
            {
                // Also marked RefreshProperties.All. The value is not checked against
                // Compression_Percent or InternalDuplication_Percent.
                deduplicationPlusCompression_Percent = value;
                OnPropertyChanged("DeduplicationPlusCompression_Percent");
            }
        }

        /// <summary>
        /// The default name (if user creates use case without name).
        /// </summary>
        [Browsable(false)]
        [Bindable(true)]
        public override string DefaultName
        {
            get
            {
                // Constant for every instance, including FileSharingUseCase, which does not
                // override it.
                return "generic";
            }
        }

        /// <summary>
        /// Sets default values for the generic use case.
        /// </summary>
        public virtual void SetDefaultGenericUseCaseProperties()
        {
            // Writes the backing fields directly, so no PropertyChanged is raised. Compression,
            // deduplication-plus-compression, daily overlap and active days are not set here and
            // keep their current values: 0, 0, 0 and 5 on a new object.
            this.blockTurnOverPerActiveDay_Percent = 0;
            this.dataGrowthPerYear_Percent = 0;
            this.internalDuplication_Percent = 0;
            this.dataSize_TiB = 0;
            // Goes through the inherited property, unlike the field writes above.
            this.DataOntapVersion = "Auto";
        }

        /// <summary>
        /// Yields the atomic workloads associated with this use case that would be in place for the year number specified.
        /// </summary>
        /// <param name="yearsSincePurchase">The number of years (from zero) that have elapsed since the point in time when the workloads are purchased.</param>
        /// <returns>The atomic workloads.</returns>
        public sealed override IEnumerable<IAtomicWorkload> YieldAtomicWorkloadsForYear(int yearsSincePurchase)
        {
            // Sealed, so every subclass yields exactly one GenericAtomicWorkload per year. The
            // iterator is lazy, and each enumeration builds a new workload that subscribes itself
            // to this use case's PropertyChanged.
            yield return new GenericAtomicWorkload(this, yearsSincePurchase);
        }
    }
}
