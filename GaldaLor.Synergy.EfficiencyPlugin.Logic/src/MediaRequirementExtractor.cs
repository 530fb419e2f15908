/*
 * Names a function that pulls one GiB figure out of a MediaRequirementSize_GiB, so callers can
 * list or chart capacity components by name. DefaultExtractors provides the standard five in a
 * fixed order: data size, deduplication and compression savings, clone cost, snapshot cost and
 * free space.
 */
namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
    using System.Collections.Generic;

    public class MediaRequirementExtractor
    {
        public delegate decimal MediaRequirementExtractorMethod(MediaRequirementSize_GiB info);

        public MediaRequirementExtractor(string name, MediaRequirementExtractorMethod method)
        {
            this.Name = name;
            this.Method = method;
        }

        /// <summary>
        /// Gets the default extractors.
        /// </summary>
        /// <value>
        /// The default extractors.
        /// </value>
        public static List<MediaRequirementExtractor> DefaultExtractors
        {
            // Builds a new list on every read, so a caller can reorder or extend it without
            // affecting other callers.
            get
            {
                // The savings entry adds three separate benefit figures. For example, 100, 50 and
                // 25 GiB give 175 GiB.
                return new List<MediaRequirementExtractor>
                {
                    new MediaRequirementExtractor("DataSize", size => size.DataSize_GiB),
                    new MediaRequirementExtractor("Benefit from Deduplication/Compression", size => size.BenefitFromDeDup_GiB + size.BenefitFromCompression_GiB + size.BenefitFromDedupAndCompression_GiB),
                    new MediaRequirementExtractor("Clone Size", size => size.CloneCost_GiB),
                    new MediaRequirementExtractor("Snapshot Size", size => size.SnapshotCost_GiB),
                    new MediaRequirementExtractor("Free Space", size => size.FreeSpace_GiB)
                };
            }
        }
        /// <summary>
        /// Gets or sets the name.
        /// </summary>
        /// <value>
        /// The name.
        /// </value>
        public string Name { get; set; }

        /// <summary>
        /// Invoked with a MediaRequirementSize_GiB and returns the single figure this extractor
        /// stands for.
        /// </summary>
        public MediaRequirementExtractorMethod Method { get; set; }

    }
}
