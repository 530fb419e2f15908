/*
 * Picks a spare-drive calculator for a controller from its storage system's effective spare
 * policy. Under best practice it counts RAID groups across all aggregates and checks the
 * entry-level status. Otherwise it passes the policy's custom limits straight through.
 */
using System;
using System.Linq;
using GaldaLor.Synergy.CommonMath.Spares;

namespace GaldaLor.Synergy.Model.Things {
    public static class ExtendsController {
        public static ICalculateSpareDriveRequirements GetSingleUseSparesCalculator(this Controller controller) {
            var system = controller.StorageSystem;
            var sparesPolicy = system.GetEffectivePolicy<SpareDrivePolicy>();
            // Best practice first rejects policy settings that are not supported by throwing
            // NotImplementedException.
            if (sparesPolicy.IsFollowBestPractice) {
                CrashOnNotImplementedSpareDrivePolicySettings(sparesPolicy);
                // The system counts as entry level only when it is embedded and has exactly one
                // shelf, so an embedded system with two shelves gives false.
                return new TR3838SpareCountCalculator {
                    RaidGroupCount = controller.Aggregates.SelectMany(a => a.RaidGroups).Count(),
                    IsQualifiedEntryLevelSystem = system.IsEmbedded() && system.Shelves.Count == 1,
                    SparesLevel = sparesPolicy.SparesLevel,
                };
            } else {
                return new ManualSpareCountCalculator {
                    CustomLimitOnDrivesPerSpare = sparesPolicy.CustomLimitOnDrivesPerSpare,
                    CustomMinimumSparesPerDriveTypePerController = sparesPolicy.CustomMinimumSparesPerDriveTypePerController,
                };
            }
        }

        /// <summary>
        /// Only a policy with both TreatSASAndFCAsEquivalent and MatchDriveSize true passes without
        /// throwing.
        /// </summary>
        private static void CrashOnNotImplementedSpareDrivePolicySettings(this SpareDrivePolicy sparesPolicy) {
            if (!sparesPolicy.TreatSASAndFCAsEquivalent) {
                throw new NotImplementedException();
            }

            if (!sparesPolicy.MatchDriveSize) {
                throw new NotImplementedException();
            }
        }
    }
}
