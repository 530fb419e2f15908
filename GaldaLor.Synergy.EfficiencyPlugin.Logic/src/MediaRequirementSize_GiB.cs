/*
 * Holds the parts of one site's capacity estimate in GiB and sums them. The parts are the data
 * size, non-positive savings from deduplication, compression or both together, and the snapshot,
 * clone and free-space costs. The deriver fills the parts one by one, computing free space last
 * from the running total, and the value converts implicitly to that total.
 */
using System;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic {
    public struct MediaRequirementSize_GiB {
        public decimal DataSize_GiB { get; set; }

        private decimal benefitFromDeDup_GiB;
        public decimal BenefitFromDeDup_GiB {
            get {
                return benefitFromDeDup_GiB;
            }
            set {
                // Savings are stored as zero or a negative amount so that Total_GiB can simply add
                // them; a positive value throws, so 200 GiB of savings must be set as -200.
                if( value > 0 ) {
                    throw new ArgumentException( "Must be a negative value.", "BenefitFromDeDup_GiB");
                }
                benefitFromDeDup_GiB = value;
            }
        }
        private decimal benefitFromCompression_GiB;
        public decimal BenefitFromCompression_GiB {
            get {
                return benefitFromCompression_GiB;
            }
            set {
                if( value > 0 ) {
                    throw new ArgumentException( "Must be a negative value.", "BenefitFromDeDup_GiB");
                }
                benefitFromCompression_GiB = value;
            }
        }
        private decimal benefitFromDedupAndCompression_GiB;
        public decimal BenefitFromDedupAndCompression_GiB {
            get {
                return benefitFromDedupAndCompression_GiB;
            }
            set {
                if( value > 0 ) {
                    throw new ArgumentException( "Must be a negative value.", "BenefitFromDeDup_GiB");
                }
                benefitFromDedupAndCompression_GiB = value;
            }
        }

        public decimal SnapshotCost_GiB { get; set; }
        public decimal CloneCost_GiB { get; set; }
        public decimal FreeSpace_GiB { get; set; }

        /// <summary>
        /// Every part is added, and because savings are never positive they subtract: 1000 data,
        /// -200 dedup, 150 snapshot and 50 free give 1000.
        /// </summary>
        public decimal Total_GiB {
            get {
                return DataSize_GiB + 
                    BenefitFromDeDup_GiB + 
                    BenefitFromCompression_GiB + BenefitFromDedupAndCompression_GiB +
                    CloneCost_GiB + SnapshotCost_GiB + FreeSpace_GiB;
            }
        }

        public static implicit operator decimal( MediaRequirementSize_GiB value ) {
            return value.Total_GiB;
        }
        /// <summary>
        /// Divides each part separately, so the total of the result equals the original total
        /// divided by slices; zero slices throws DivideByZeroException from decimal division.
        /// </summary>
        public static MediaRequirementSize_GiB operator /( MediaRequirementSize_GiB value, int slices ) {
            return new MediaRequirementSize_GiB {
                DataSize_GiB = value.DataSize_GiB / slices, 
                BenefitFromDeDup_GiB = value.BenefitFromDeDup_GiB / slices,
                BenefitFromCompression_GiB = value.BenefitFromCompression_GiB / slices,
                BenefitFromDedupAndCompression_GiB = value.BenefitFromDedupAndCompression_GiB / slices,
                SnapshotCost_GiB = value.SnapshotCost_GiB / slices, 
                CloneCost_GiB = value.CloneCost_GiB / slices, 
                FreeSpace_GiB = value.FreeSpace_GiB / slices
            };
        }
    }
}
