/*
 * Works out once, on first use, which platform-and-release bindings the study may configure and
 * which shelf classes each binding supports, then answers lookups from those caches. The static
 * constructor walks every binding from the data manager and keeps those whose platform name starts
 * with "FAS" or "V". It derives each binding's shelf classes by prefix-matching its shelf names,
 * and admits a binding only if its platform is not past end of availability and it supports more
 * than one class. From the admitted bindings it builds the newest-first release list and each
 * platform's release list. The lookup extensions throw KeyNotFoundException for bindings or
 * platforms that were not admitted.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using System.Data;
using GaldaLor.Synergy.Data;
using BoundPlatformOSRow = GaldaLor.Synergy.Data.DM.BoundPlatformOSRow;
using PlatformModelRow = GaldaLor.Synergy.Data.DM.PlatformModelRow;
using OperatingSystemReleaseRow = GaldaLor.Synergy.Data.DM.OperatingSystemReleaseRow;
using ShelfRow = GaldaLor.Synergy.Data.DM.ShelfRow;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
    /// <summary>
    /// Tracks which platform/release combinations and shelf classes are supported.
    /// </summary>
    public static class StorEffCompatibilityTracker
    {
        // Base and Release are used interchangeably here.
        private static DM dataManager;
        #region Deriving and Caching Data

        /// <summary>
        /// The values are deferred queries, so each enumeration of a binding's classes reads its
        /// shelf rows again.
        /// </summary>
        private static Dictionary<BoundPlatformOSRow, IEnumerable<ShelfClass>> cachedShelfClassCompatibility;
        private static Dictionary<PlatformModelRow, IEnumerable<OperatingSystemReleaseRow>> cachedPlatformToReleaseMap;

        static StorEffCompatibilityTracker()
        {
            dataManager = GaldaLor.Synergy.Data.LazyDataManagerLoader.DataManager;
            cachedShelfClassCompatibility = new Dictionary<BoundPlatformOSRow, IEnumerable<ShelfClass>>();

            foreach (BoundPlatformOSRow boundPlatform in dataManager.BoundPlatformOS)
            {
                if(boundPlatform.PlatformModelRow.Name.StartsWith("FAS") || boundPlatform.PlatformModelRow.Name.StartsWith("V"))
                {
                    IEnumerable<ShelfClass> supportedShelfClasses = DeriveSupportedShelfClasses(boundPlatform);             
                    if (WeWantToLetUsersConfigureThisSystem(boundPlatform, supportedShelfClasses))
                    {                        
                        cachedShelfClassCompatibility[boundPlatform] = supportedShelfClasses;
                    }
                }
            }

            // The releases of all admitted bindings, without duplicates, in descending Version
            // order.
            SupportedReleases = cachedShelfClassCompatibility.Keys.Select(bp => bp.OperatingSystemReleaseRow).OrderBy(r => r.Version).Distinct().Reverse();

            IEnumerable<PlatformModelRow> supportedPlatforms = cachedShelfClassCompatibility.Keys.Select(bp => bp.PlatformModelRow).Distinct();
            cachedPlatformToReleaseMap = new Dictionary<PlatformModelRow, IEnumerable<OperatingSystemReleaseRow>>();
            foreach (PlatformModelRow supportedPlatform in supportedPlatforms)
            {
                // For each admitted platform, this lists every release it is bound to that appears
                // in SupportedReleases, in descending Version order. The filter also checks that
                // this platform's own binding with that release was admitted.
                cachedPlatformToReleaseMap[supportedPlatform] = supportedPlatform.GetBoundPlatformOSRows().Where(bp => cachedShelfClassCompatibility.ContainsKey(bp)).Select(bp => bp.OperatingSystemReleaseRow)
                    .Where(os => SupportedReleases.Contains(os)).OrderBy(os => os.Version).Reverse();
            }
        }
        public static IEnumerable<BoundPlatformOSRow> SupportedBoundPlatforms
        {
            get
            {
                return cachedShelfClassCompatibility.Keys;
            }
        }
        public static IEnumerable<OperatingSystemReleaseRow> SupportedReleases
        {
            get;
            private set;
        }
        /// <summary>
        /// True only for bindings admitted by the static constructor; check this before calling the
        /// lookups below, which throw for other bindings.
        /// </summary>
        public static bool IsSupportedByStorEff(this BoundPlatformOSRow boundPlatform)
        {
            return cachedShelfClassCompatibility.ContainsKey(boundPlatform);
        }
        /// <summary>
        /// Throws KeyNotFoundException for a platform with no admitted binding.
        /// </summary>
        public static IEnumerable<OperatingSystemReleaseRow> GetSupportedReleases(this PlatformModelRow model)
        {
            return cachedPlatformToReleaseMap[model];
        }
        /// <summary>
        /// Only platforms still available that support more than one shelf class are offered.
        /// </summary>
        /// <param name="boundPlatform"></param>
        /// <param name="supportedShelfClasses"></param>
        /// <returns></returns>
        private static bool WeWantToLetUsersConfigureThisSystem(BoundPlatformOSRow boundPlatform, IEnumerable<ShelfClass> supportedShelfClasses)
        {
            if (boundPlatform.PlatformModelRow.IsPastKnownEndOfAvailability())
            {
                return false;
            }
            // Any is counted alongside the specific classes. So a binding with only DS14 shelves
            // yields {Any, DS14} and is kept, while one with only DS2246 shelves yields {DS2246}
            // and is dropped.
            return supportedShelfClasses.Count() > 1;
        }

        private static IEnumerable<ShelfClass> DeriveSupportedShelfClasses(BoundPlatformOSRow boundPlatform)
        {
            // Keeps each ShelfClass enum value that matches at least one of the binding's shelf
            // rows. An enum value not handled by ShelfMatchesShelfClass throws here, inside the
            // static constructor, which makes the whole class unusable.
            return ((ShelfClass[])Enum.GetValues(typeof(ShelfClass))).Where(shelfClass => boundPlatform.GetBoundPlatformOSShelfRows().Where(binding => ShelfMatchesShelfClass(binding.ShelfRow, shelfClass)).Count() > 0);
        }

        public static bool ShelfMatchesShelfClass(ShelfRow shelfRow, ShelfClass shelfClass)
        {
            switch (shelfClass)
            {
                // Any matches DS14 and DS4243 shelves, but not DS2246; so does None, a request
                // for no particular class.
                case ShelfClass.Any: case ShelfClass.None:
                    return LooksLikeDS14(shelfRow) || LooksLikeDS4243(shelfRow);
                case ShelfClass.DS14:
                    return LooksLikeDS14(shelfRow);
                case ShelfClass.DS4243:
                    return LooksLikeDS4243(shelfRow);
                case ShelfClass.DS2246:
                    return LooksLikeDS2246(shelfRow);
                // The catalogue's classes for other tools' shelves match none here.
                case ShelfClass.Undetermined: case ShelfClass.Fc: case ShelfClass.DS224Q: case ShelfClass.DSA:
                    return false;
                default:
                    throw new NotImplementedException("Unknown ShelfClass.");
            }
        }

        /// <summary>
        /// Each match is a case-sensitive prefix test on the shelf name.
        /// </summary>
        private static bool LooksLikeDS14(ShelfRow shelfRow)
        {
            return shelfRow.ShelfName.StartsWith("DS14");
        }
        private static bool LooksLikeDS4243(ShelfRow shelfRow)
        {
            return shelfRow.ShelfName.StartsWith("DS4243");
        }
        private static bool LooksLikeDS2246(ShelfRow shelfRow)
        {
            return shelfRow.ShelfName.StartsWith("DS2246");
        }

        public static IEnumerable<ShelfClass> GetSupportedShelfClasses(this BoundPlatformOSRow boundPlatform)
        {
            return cachedShelfClassCompatibility[boundPlatform];
        }
        public static bool SupportsShelfClass(this BoundPlatformOSRow boundPlatform, ShelfClass shelfClass)
        {
            return boundPlatform.GetSupportedShelfClasses().Contains(shelfClass);
        }
        public static int LargestSupportedExternalShelfSlotCount(this BoundPlatformOSRow boundPlatform)
        {
            // Any contributes 0, so the maximum comes from the specific classes; for example {Any,
            // DS14, DS4243} gives 24. An admitted binding always has at least two classes, so Max
            // never sees an empty sequence.
            return boundPlatform.GetSupportedShelfClasses().Select(shelfClass => shelfClass.GetSlotCountForShelfClass()).Max();
        }
        public static int GetSlotCountForShelfClass(this ShelfClass shelfClass)
        {
            switch (shelfClass)
            {
                // Any has no fixed slot count, so it maps to 0; values that are not listed throw.
                case ShelfClass.Any: case ShelfClass.None:
                    return 0;
                case ShelfClass.DS14:
                    return 14;
                case ShelfClass.DS4243:
                    return 24;
                case ShelfClass.DS2246:
                    return 24;
                default:
                    throw new NotImplementedException();
            }
        }
        #endregion
    }
}
