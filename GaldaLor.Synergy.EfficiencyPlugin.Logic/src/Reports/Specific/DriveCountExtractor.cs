/*
 * Pairs a label with a delegate that reads one drive count from a DriveInformation.
 * DefaultExtractors supplies the five standard categories, in order: data, parity, policy-based
 * spare, shelf-rounding spare and dedicated. Each reads the matching field of DriveCountSummary.
 */
using System.Collections.Generic;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic.Reports.Specific
{
    public class DriveCountExtractor
    {
        public DriveCountExtractor(string name, DriveCountExtractorMethod method)
        {
            Name = name;
            Method = method;
        }

        /// <summary>
        /// Each get returns a new list, so a caller can reorder or change it without affecting
        /// other callers.
        /// </summary>
        public static List<DriveCountExtractor> DefaultExtractors
        {
            get
            {
                return new List<DriveCountExtractor>
                       {
                           new DriveCountExtractor("Data", info => info.DriveCountSummary.DataCount),
                           new DriveCountExtractor("Parity", info => info.DriveCountSummary.ParityCount),
                           new DriveCountExtractor("Policy Based Spare", info => info.DriveCountSummary.PolicyBasedSpareCount),
                           new DriveCountExtractor("Shelf Rounding Spare", info => info.DriveCountSummary.ShelfRoundingSpareCount),
                           new DriveCountExtractor("Dedicated", info => info.DriveCountSummary.DedicatedCount)
                       };
            }
        }

        public string Name { get; set; }
        public DriveCountExtractorMethod Method { get; set; }

        /// <summary>
        /// Any method that takes a DriveInformation and returns a decimal count can be used as an
        /// extractor.
        /// </summary>
        public delegate decimal DriveCountExtractorMethod(DriveInformation info);
    }
}
