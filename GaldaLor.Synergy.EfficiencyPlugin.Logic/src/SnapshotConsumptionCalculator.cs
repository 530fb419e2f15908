/*
 * Turns snapshot retention settings into an overhead factor, a multiple of the data size, for
 * daily snapshots that roll up into weekly ones. Callers set the turnover factors, the active days
 * per week and the retention counts, then call CalculateSnapshotOverheadFactor. That method sums
 * four costs: weekly snapshots with no dailies behind them, full weeks of dailies, one partially
 * filled week, and dailies beyond the weekly retention. Each cost is counted in units of daily
 * turnover, with overlapped days charged at a reduced rate.
 */
using System;
namespace GaldaLor.Synergy.EfficiencyPlugin.Logic {
    public class SnapshotConsumptionCalculator {
        /// <summary>
        /// With every value at zero, any calculation gives a factor of zero.
        /// </summary>
        public SnapshotConsumptionCalculator() {
            EnableSnapshots = false;
            BlockTurnOverDailyOverlap_Factor = 0;
            BlockTurnOverPerDay_Factor = 0;
            ActiveDaysPerWeek = 0;
            SnapshotRetentionCountForDailySnapshots = 0;
            SnapshotRetentionCountForWeeklySnapshots = 0;
        }

        public bool EnableSnapshots { get; set; }
        public decimal BlockTurnOverDailyOverlap_Factor { get; set; }
        public decimal BlockTurnOverPerDay_Factor { get; set; }
        public int ActiveDaysPerWeek { get; set; }
        public int SnapshotRetentionCountForDailySnapshots { get; set; }
        public int SnapshotRetentionCountForWeeklySnapshots { get; set; }

        decimal CostOfEmptyWeeklySnapshots { get { return NumberOfEmptyWeeklySnapshots * CostOfOneEmptyWeeklySnapshot; } }
        decimal CostOfFullWeeklySnapshots { get { return NumberOfFullWeeklySnapshots * CostOfOneFullWeeklySnapshot; } }
        decimal CostOfExposedActiveDailySnapshots { get { return NumberOfExposedActiveDailySnapshots * CostOfOneExposedActiveDailySnapshot; } }
        /// <summary>
        /// Worked case: daily 10, weekly 2, 5 active days, turnover 0.02 and overlap 0.5 leave 3
        /// dailies in the partial week. That is 4 exposed days at 0.02 plus 1 overlapped day at
        /// 0.01, which gives 0.09. A partial week short by only one day costs as a full week.
        /// </summary>
        decimal CostOfThePartialWeeklySnapshotAndItsDailySnapshots {
            get {
                if (NumberOfDailySnapshotsInThePartialWeek == 0) {
                    return 0;
                }
                if (NumberOfDailySnapshotsInThePartialWeek == ActiveDaysPerWeek - 1) {
                    return CostOfOneFullWeeklySnapshot;
                }
                var exposedActiveDaysToCount = NumberOfDailySnapshotsInThePartialWeek + 1;
                var daysOfWeekAlreadyChargedAltogether = ActiveDaysPerWeek - exposedActiveDaysToCount;
                return
                    (exposedActiveDaysToCount * CostOfOneExposedActiveDailySnapshot) +
                    (daysOfWeekAlreadyChargedAltogether * CostOfOverlappedDay);
            }
        }
        decimal NumberOfEmptyWeeklySnapshots {
            get {
                // Counts weekly snapshots not backed by any full or partial week of dailies, never
                // below zero: weekly 4 with 2 such weeks leaves 2.
                return Math.Max(0, SnapshotRetentionCountForWeeklySnapshots - NumberOfFullOrPartialWeeksOfDailySnapshots);
            }
        }
        int NumberOfFullOrPartialWeeksOfDailySnapshots {
            get {
                return NumberOfDailySnapshotsInThePartialWeek > 0 ? NumberOfFullWeeklySnapshots + 1 : NumberOfFullWeeklySnapshots;
            }
        }
        /// <summary>
        /// Example: daily 30, weekly 2 and 5 active days leave 30 - 14 = 16 dailies, which is 2
        /// whole weeks of 5 active days plus 2, so 12.
        /// </summary>
        int NumberOfExposedActiveDailySnapshots {
            get {
                //  We start with a number of daily snapshots.
                //  Some of them go into weeklysnapshots, which have a particular consumption.
                //  So we first remove them from the count of daily snapshots
                //  Then we establish how many exposed active snapshots this equates to exactly by multiplying by the number of active days in a week
                //  Then we explore the less common case and add those in in the partial week

                //  Start by calculating when the first week is full of daily snapshots (minus retention of weekly snapshots)
                var remainingDailySnapshots = Math.Max(0, EffectiveNumberOfDailySnapshots - (SnapshotRetentionCountForWeeklySnapshots * 7));

                //  Divide by 7 to see how many weeks we have, and the remainder will be used to count the remaining active days partial week (could be zero)
                var numberOfFullWeeks = remainingDailySnapshots / 7;
                var remainderThatMakesUpPartialWeek = remainingDailySnapshots % 7;

                //  Now we have numberOfWeeks, count up the ActiveDaysPerWeek.  Add the partial week
                return (numberOfFullWeeks * ActiveDaysPerWeek) + remainderThatMakesUpPartialWeek;
            }
        }
        int NumberOfDailySnapshotsInThePartialWeek {
            get {
                //  Ignore the calculation if the remainder of days does not fit into the week range.
                if (SnapshotRetentionCountForWeeklySnapshots <= NumberOfFullWeeklySnapshots) {
                    return 0;
                }
                return EffectiveNumberOfDailySnapshots % 7;
            }
        }
        int NumberOfFullWeeklySnapshots {
            get {
                // Capped by the weekly retention: daily 20 with weekly 2 gives min(2, 2) = 2, and
                // with weekly 1 gives 1.
                return Math.Min(SnapshotRetentionCountForWeeklySnapshots, EffectiveNumberOfDailySnapshots / 7);
            }
        }
        int EffectiveNumberOfDailySnapshots {
            get {
                //  Reduce the number of daily snapshots to just the count required to hold all the highlighted weeekly snapshots.
                var retentionCountOfDailySnapshots = SnapshotRetentionCountForDailySnapshots;
                // A leftover of at least ActiveDaysPerWeek days is rounded up to a whole week:
                // daily 12 with 5 active days leaves 5 and becomes 14, while daily 10 leaves 3 and
                // stays 10.
                var leftoverDays = retentionCountOfDailySnapshots % 7;
                if (leftoverDays == 0) {
                    return retentionCountOfDailySnapshots;
                }
                else if (leftoverDays >= ActiveDaysPerWeek) {
                    return retentionCountOfDailySnapshots - leftoverDays + 7;
                }
                return retentionCountOfDailySnapshots;
            }
        }
        decimal CostOfOneFullWeeklySnapshot { get { return CostOfOneExposedActiveDailySnapshot * ActiveDaysPerWeek; } }
        decimal CostOfOneExposedActiveDailySnapshot { get { return BlockTurnOverPerDay_Factor; } }
        /// <summary>
        /// One full day of turnover plus the other active days at the overlapped rate: 5 active
        /// days, 0.02 and overlap 0.5 give 0.02 + 4 × 0.01 = 0.06.
        /// </summary>
        decimal CostOfOneEmptyWeeklySnapshot {
            get {
                if (ActiveDaysPerWeek == 0) {
                    return 0;
                }
                if (ActiveDaysPerWeek == 1) {
                    return BlockTurnOverPerDay_Factor;
                }
                return BlockTurnOverPerDay_Factor + (CostOfOverlappedDay * (ActiveDaysPerWeek - 1));
            }
        }
        /// <summary>
        /// An overlap factor of 0 charges an overlapped day in full; 1 makes it free.
        /// </summary>
        decimal CostOfOverlappedDay { get { return BlockTurnOverPerDay_Factor * (1 - BlockTurnOverDailyOverlap_Factor); } }
        /// <summary>
        /// For the worked case the sum is 0 empty weekly + 1 full week at 0.1 + 0.09 partial + 0
        /// exposed dailies = 0.19. When snapshots are disabled the result is 0, whatever the other
        /// settings are.
        /// </summary>
        public decimal CalculateSnapshotOverheadFactor() {
            if (EnableSnapshots == false) {
                return 0;
            }
            return CostOfEmptyWeeklySnapshots + CostOfFullWeeklySnapshots + CostOfThePartialWeeklySnapshotAndItsDailySnapshots + CostOfExposedActiveDailySnapshots;
        }
    }
}
