/*
 * Gives the generic use case file-sharing defaults; it changes no behaviour, only the values set
 * when the object is built. The override is called from the GenericUseCase constructors, so it
 * runs before either constructor body here.
 */
using System;
using GaldaLor.Synergy.EfficiencyPlugin.Logic.Localization;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
    /// <summary>
    /// A use case specialization with defaults appropriate for a File Sharing use case.
    /// </summary>
    [Serializable]
    public class FileSharingUseCase : GenericUseCase
    {
        /// <summary>
        /// Constructor with name.
        /// </summary>
        /// <param name="name">The name of the use case.</param>
        public FileSharingUseCase(string name)
            : base(name)
        { }

        /// <summary>
        /// Default constructor: creates an instance with some default values.
        /// </summary>
        public FileSharingUseCase()
            : base("file sharing")
        { }

        /// <summary>
        /// Sets default values for the generic use case.
        /// </summary>
        public override void SetDefaultGenericUseCaseProperties()
        {
            // These are written through the properties, so each assignment raises PropertyChanged,
            // unlike the base version. Active days and daily overlap keep their values of 5 and 0.
            this.BlockTurnOverPerActiveDay_Percent = 0.5M;
            this.DataGrowthPerYear_Percent = 30M;
            this.InternalDuplication_Percent = 30M;
            this.Compression_Percent = 50M;
            this.DeduplicationPlusCompression_Percent = 65M;
            this.DataSize_TiB = 10.0M;
            // Turns on compression and deduplication in the inherited provisioning options,
            // alongside the nonzero percentages above.
            this.WorkloadProvisioningOptions.GaldaLor_UseCompression = true;
            this.WorkloadProvisioningOptions.GaldaLor_UseDeDuplication = true;
            this.DataOntapVersion = "Auto";
            // Workloads copy Type once when they are constructed.
            this.Type = "File Sharing";
        }
    }
}
