/*
 * The platforms the workbench offers for new and changed systems, from the lazily loaded
 * catalogue: GaldaLor's own models (FAS and V-Series, no OEM ones) that are bound to at least one
 * operating-system release and are not past their known end of availability, as the fuzzy system
 * selection of new systems takes them. HA systems are those with two controllers, stand-alone
 * ones those with one. Every call returns a new collection.
 */
using System.Collections.ObjectModel;
using System.Linq;
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.Data;
using static GaldaLor.Synergy.Data.DM;

namespace GaldaLor.Synergy.StorageWorkBench.Model
{
    public static class GaldaLorSupportedPlatform
    {
        public static ObservableCollection<PlatformModelRow> GetGaldaLorSupportPlatform()
        {
            return new ObservableCollection<PlatformModelRow>(LazyDataManagerLoader.DataManager.PlatformModel
                .Where(p => (p.Name.StartsWith("FAS") || p.Name.StartsWith("V")) && !p.IsPastKnownEndOfAvailability() && p.GetBoundPlatformOSRows().Any()));
        }

        public static ObservableCollection<PlatformModelRow> GetSupportedHASystems()
        {
            return new ObservableCollection<PlatformModelRow>(GetGaldaLorSupportPlatform().Where(p => p.GetControllerCount() == 2));
        }

        public static ObservableCollection<PlatformModelRow> GetSupportedStandAloneSystems()
        {
            return new ObservableCollection<PlatformModelRow>(GetGaldaLorSupportPlatform().Where(p => p.GetControllerCount() == 1));
        }

        /// <summary>
        /// The platform's operating-system bindings, oldest release first.
        /// </summary>
        public static ObservableCollection<BoundPlatformOSRow> GetBoundedPlatformOSRows(PlatformModelRow platformModel)
        {
            return new ObservableCollection<BoundPlatformOSRow>(platformModel.GetBoundPlatformOSRows().OrderBy(b => (OntapVersion)b.OperatingSystemReleaseRow));
        }
    }
}
