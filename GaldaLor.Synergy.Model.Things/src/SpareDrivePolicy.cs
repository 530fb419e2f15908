/*
 * Holds the spare-drive settings of a policy. The constructor assigns the same values that the
 * DefaultValue attributes declare, so a new policy starts with 2 minimum spares per drive type per
 * controller, at most 100 drives per spare, a low spares level and all three flags set to true.
 * The class is serializable and is marked with the AutoNotifyPropertyChanged aspect for change
 * notification.
 */
namespace GaldaLor.Synergy.Model.Things
{
    using System;
    using System.ComponentModel;
    using System.Runtime.Serialization;
    using GaldaLor.Synergy.Core.Aspects;
    using GaldaLor.Synergy.CommonMath.Spares;

    /// <summary>
    /// The spare policy information.
    /// </summary>
    [Serializable]
    [AutoNotifyPropertyChanged]
    public class SpareDrivePolicy : Policy
    {
        /// <summary>
        /// Initializes a new instance of the <see cref="SpareDrivePolicy"/> class.
        /// </summary>
        public SpareDrivePolicy()
        {
            // DefaultValue attributes do not assign anything themselves, so a constructed policy
            // gets its defaults only from these assignments, and the two must be kept in step.
            this.CustomMinimumSparesPerDriveTypePerController = 2;
            this.CustomLimitOnDrivesPerSpare = 100;
            this.IsFollowBestPractice = true;
            this.SparesLevel = SparesLevel.Low;
            this.MatchDriveSize = true;
            this.TreatSASAndFCAsEquivalent = true;
        }

        /// <summary>
        /// Gets or sets the Custom Minimum Spares per DriveType per Controller
        /// </summary>
        [DefaultValue(2)]
        public int CustomMinimumSparesPerDriveTypePerController { get; set; }

        /// <summary>
        /// Gets or sets the Custom Spare:Drive Ratio - Maximum number of drives per spare (across all drive types)
        /// </summary>
        [DefaultValue(100)]
        public int CustomLimitOnDrivesPerSpare { get; set; }

        /// <summary>
        /// Gets or sets a value indicating whether best practice is followed.
        /// </summary>
        /// <value>true or false</value>
        [DefaultValue(true)]
        public bool IsFollowBestPractice { get; set; }

        /// <summary>
        /// Gets or sets the Level of spares used.
        /// </summary>
        [DefaultValue(SparesLevel.Low)]
        public SparesLevel SparesLevel { get; set; }

        /// <summary>
        /// Gets or sets a boolean value for Matching Drive Size used for spare allocation
        /// </summary>
        [DefaultValue(true)]
        public bool MatchDriveSize { get; set; }

        /// <summary>
        /// Gets or sets a boolean value for Treating FC and SAS as Equivalent for spare allocation
        /// </summary>
        [DefaultValue(true)]
        public bool TreatSASAndFCAsEquivalent { get; set; }

        /// <summary>
        /// Deserialization does not run the constructor, so property values come from the stream.
        /// InitializeAspects is called here, before the fields are filled in, to set up the aspect
        /// state that the constructor path would otherwise provide.
        /// </summary>
        [OnDeserializing]
        public void OnDeserializing(StreamingContext streamingContext)
        {
            InitializeAspects();
        }
    }
}
