/*
 * Presents one year of a generic use case as a workload. Each value is read from the use case when
 * it is asked for, so edits show up without rebuilding the workload. Only the data size is
 * computed: the use case's TiB figure is converted to GiB and passed, with the growth percentage
 * and the year number, to Util.ApplyAnnualGrowth.
 */
using System;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
    /// <summary>
    /// Represents a workload for a generic use case.
    /// </summary>
    [Serializable]
    public class GenericAtomicWorkload : AbstractAtomicWorkload, IGenericAtomicWorkload
    {
        /// <summary>
        /// The constructor is internal, so code outside the assembly obtains these workloads
        /// through GenericUseCase.YieldAtomicWorkloadsForYear.
        /// </summary>
        internal GenericAtomicWorkload(IUseCase useCase, int yearsSincePurchase)
            : base(useCase, yearsSincePurchase)
        { }

        /// <summary>
        /// The size of the data in GiB considering all growth factors. 
        /// </summary>
        public override decimal DataSize_GiB
        {
            // Recomputed on every read with nothing cached, so a changed size or growth rate takes
            // effect at once. MyUseCase is an "as" cast, so all these getters depend on the use
            // case implementing IProvidesGenericUseCaseProperties, which GenericUseCase does.
            get { return Util.ApplyAnnualGrowth(this.MyUseCase.DataSize_TiB * 1024, this.MyUseCase.DataGrowthPerYear_Percent, this.YearsSincePurchase); }
        }

        /// <summary>
        /// The internal duplication factor.
        /// </summary>
        public decimal InternalDuplication_Percent { get { return this.MyUseCase.InternalDuplication_Percent; } }

        /// <summary>
        /// The compression factor.
        /// </summary>
        public decimal Compression_Percent { get { return this.MyUseCase.Compression_Percent; } }

        /// <summary>
        /// The deduplication plus compression factor.
        /// </summary>
        public decimal DeduplicationPlusCompression_Percent { get { return this.MyUseCase.DeduplicationPlusCompression_Percent; } }

        /// <summary>
        /// The percentage block change per active day.
        /// </summary>
        public decimal BlockTurnOverPerActiveDay_Percent { get { return this.MyUseCase.BlockTurnOverPerActiveDay_Percent; } }

        /// <summary>
        /// The block turn over daily overlap.
        /// </summary>
        public decimal BlockTurnOverDailyOverlap_Percent { get { return this.MyUseCase.BlockTurnOverDailyOverlap_Percent; } }

        /// <summary>
        /// The number of Active Days per week.
        /// </summary>
        public int ActiveDaysPerWeek { get { return this.MyUseCase.ActiveDaysPerWeek; } }

        /// <summary>
        /// The default name (if none has explicitly been applied).
        /// </summary>        
        public override string DefaultName { get { return this.UseCase.Name + " data"; } }

        /// <summary>
        /// The use case instance - cast to the correct type.
        /// </summary>
        private IProvidesGenericUseCaseProperties MyUseCase { get { return this.UseCase as IProvidesGenericUseCaseProperties; } }
    }
}
