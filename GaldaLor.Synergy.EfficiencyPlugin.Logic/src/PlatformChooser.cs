/*
 * Keeps three linked pick lists (platform models, operating system releases and shelf classes),
 * each narrowed by the current choices in the other two, and raises PropertyChanged so bound
 * controls refresh. Setting a Selected* property stores the value and announces it, then rebuilds
 * the other two Available* lists through the Adjust* methods, while UseSATADrivesOnly rebuilds
 * only the shelf list. All candidates come from StorEffCompatibilityTracker and its bound
 * platform/OS rows. MakePlatformModelRequest packs the three selections into a
 * PlatformModelRequest, and ListOfSupportedONTAPVersions offers the filtered release versions as
 * strings for StringTypeConverter.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Text.RegularExpressions;
using GaldaLor.Synergy.Data;
using static GaldaLor.Synergy.Data.DM;


namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
    /// <summary>
    /// This class represent three associated selection controls for platform hardware requests,
    /// showing platform model, operating system release and shelf class.
    /// </summary>
    public class PlatformChooser : INotifyPropertyChanged
    {
        #region Private data

        /// <summary>
        /// A null selection means nothing is chosen. The null entry at the head of the model and
        /// release lists lets the user return to that state.
        /// </summary>
        OperatingSystemReleaseRow selectedOperatingSystemRelease;
        PlatformModelRow selectedPlatformModel;
        /// <summary>
        /// The Adjust* methods replace these collections wholesale and never edit them in place.
        /// Clients re-read them when the matching PropertyChanged name is raised.
        /// </summary>
        IEnumerable<PlatformModelRow> availablePlatformModels;
        IEnumerable<OperatingSystemReleaseRow> availableOperatingSystemReleases;
        IEnumerable<ShelfClass> availableShelfClasses;
        /// <summary>
        /// Starts at the enum's default value. ShelfClass.None turns off shelf filtering of
        /// platform models, but it is still passed to the shelf test for releases.
        /// </summary>
        ShelfClass selectedShelfClass;
        /// <summary>
        /// Backs UseSATADrivesOnly and is read only by AdjustAvailableShelfClasses through that
        /// property.
        /// </summary>
        bool useSATADrives;

        #endregion


        #region Constructor

        /// <summary>
        /// Initializes an instance of this class.
        /// </summary>
        public PlatformChooser()
        {
            // Builds the first lists from the empty selection. Each Adjust* method reads only the
            // selection fields and the SATA flag, never another list, so the order of these three
            // calls does not change the result.
            AdjustAvailableOperatingSystemReleases();
            AdjustAvailablePlatformModels();
            AdjustAvailableShelfClasses();
        }

        #endregion
        
        #region Properties

        public bool UseSATADrivesOnly
        {
            get { return useSATADrives; }
            set
            {
                // Only the shelf list depends on this flag, so the model and release lists are
                // left as they are.
                useSATADrives = value;

                AdjustAvailableShelfClasses();

                OnPropertyChanged("AvailableShelfClasses");
            }
        }

        #endregion


        #region INotifyPropertyChanged Members

        /// <summary>
        /// Informs loosely-associated clients that a public property has changed value.
        /// </summary>
        public event PropertyChangedEventHandler PropertyChanged;

        #endregion

        #region Selection change propagatation

        /// <summary>
        /// Gets or sets the currently selected platform model.
        /// </summary>
        public PlatformModelRow SelectedPlatformModel
        {
            get
            {
                return selectedPlatformModel;
            }
            set
            {
                // The guard stops a repeated set from raising events and rebuilding lists, and the
                // rows are compared by reference.
                if (value != selectedPlatformModel)
                {
                    selectedPlatformModel = value;
                    OnPropertyChanged("SelectedPlatformModel");
                    // The model list itself is not rebuilt, so the user can still switch models;
                    // only the release and shelf lists narrow to what fits the new model. The
                    // other selections are not changed here.
                    AdjustAvailableOperatingSystemReleases();
                    AdjustAvailableShelfClasses();
                }
            }
        }

        /// <summary>
        /// Gets or sets the currently selected operating system release.
        /// </summary>
        public OperatingSystemReleaseRow SelectedOperatingSystemRelease
        {
            get
            {
                return selectedOperatingSystemRelease;
            }
            set
            {
                if (value != selectedOperatingSystemRelease)
                {
                    selectedOperatingSystemRelease = value;
                    OnPropertyChanged("SelectedOperatingSystemRelease");
                    // Picking a release narrows the platform list to models bound to that
                    // release's OSId, and the shelf list to the classes those bindings support.
                    AdjustAvailablePlatformModels();
                    AdjustAvailableShelfClasses();
                }
            }
        }

        /// <summary>
        /// Gets or sets the currently selected ShelfClass.
        /// </summary>
        public ShelfClass SelectedShelfClass
        {
            get
            {
                return selectedShelfClass;
            }
            set
            {
                if (value != selectedShelfClass)
                {
                    selectedShelfClass = value;
                    OnPropertyChanged("SelectedShelfClass");
                    // A shelf class change narrows the model and release lists but leaves the
                    // shelf list itself unchanged.
                    AdjustAvailablePlatformModels();
                    AdjustAvailableOperatingSystemReleases();
                }
            }
        }

        #endregion


        #region Available collection build-out

        /// <summary>
        /// Gets the currently available platform models.
        /// </summary>
        public IEnumerable<PlatformModelRow> AvailablePlatformModels
        {
            get { return availablePlatformModels; }
        }

        /// <summary>
        /// Gets the currently available operating system releases.
        /// </summary>
        public IEnumerable<OperatingSystemReleaseRow> AvailableOperatingSystemReleases
        {
            get { return availableOperatingSystemReleases; }
        }

        /// <summary>
        /// Gets the currently available shelf classes.
        /// </summary>
        public IEnumerable<ShelfClass> AvailableShelfClasses
        {
            // Unlike the other two lists, this can be a deferred LINQ query with no null entry, so
            // each enumeration runs the compatibility lookups again.
            get { return availableShelfClasses; }
        }

        #endregion

        #region Request assembly

        /// <summary>
        /// Produces the platform model request per the current selection(s).
        /// </summary>
        /// <returns>The finished request.</returns>
        public PlatformModelRequest MakePlatformModelRequest(SiteBasis? siteBasis)
        {
            // Copies the current selections as they are, nulls included; the request's
            // EffectiveRelease supplies a release later when none was chosen here.
            return new PlatformModelRequest()
                {
                    SiteBasis        = siteBasis, 
                    RequestedRelease = selectedOperatingSystemRelease, 
                    RequestedModel   = selectedPlatformModel, 
                    ShelfClass       = selectedShelfClass
                };
        }

        #endregion

        #region INotifyPropertyChanged implementation per clients

        /// <summary>
        /// Raises the PropertyChanged event.
        /// </summary>
        /// <param name="propertyName">The name of the property that changed.</param>
        private void OnPropertyChanged(string propertyName)
        {
            // Nothing is raised when no handler is attached.
            if (PropertyChanged != null)
            {
                PropertyChanged(this, new PropertyChangedEventArgs(propertyName));
            }
        }

        #endregion

        #region Operating System Release collection

        /// <summary>
        /// Updates members related to the available operating system releases that apply per current user selection.
        /// </summary>
        private void AdjustAvailableOperatingSystemReleases()
        {
            // Gathers each distinct release row that has a supported bound platform, keeps those
            // that fit the selected shelf class and platform model, and lists them in descending
            // Version order (an ascending sort followed by Reverse).
            IEnumerable<OperatingSystemReleaseRow> matchingReleases =
                (from boundPlatform in StorEffCompatibilityTracker.SupportedBoundPlatforms
                 select boundPlatform.OperatingSystemReleaseRow)
                .Distinct()
                .Where(release => SelectedShelfIsSupportedInThisRelease(release))
                .Where(release => SelectedPlatformIsSupportedInThisRelease(release))
                .OrderBy(release => VersionSortKey(release.Version))
                .Reverse();

            List<OperatingSystemReleaseRow> releases = new List<OperatingSystemReleaseRow>();
            // The leading null is the no-release entry; selecting it removes the release filter
            // from the other lists.
            releases.Add(null);
            releases.AddRange(matchingReleases);
            availableOperatingSystemReleases = releases;
            OnPropertyChanged("AvailableOperatingSystemReleases");
        }

        /// <summary>
        /// Examines current shelf class selection and returns a bool denoting whether
        /// it is compatible with the given newly proposed operating system release selection.
        /// </summary>
        /// <param name="release">The candidate operating system release row.</param>
        /// <returns>A bool denoting whether the currently-selected shelf class is compatible with the given release.</returns>
        private bool SelectedShelfIsSupportedInThisRelease(OperatingSystemReleaseRow release)
        {
            // A release passes when at least one of its bound platforms carries a shelf of the
            // selected class. ShelfClass.None gets no special case here and goes through the same
            // match test.
            IEnumerable<BoundPlatformOSRow> matchingBoundPlatforms =
                from boundPlatform in release.GetBoundPlatformOSRows()
                where BoundPlatformOSMatchesSelectedShelfClass(boundPlatform, selectedShelfClass)
                select boundPlatform;

            return matchingBoundPlatforms.Count() > 0;
        }

        /// <summary>
        /// Examines the given shelf class and returns a bool denoting 
        /// whether it is compatible with the given BoundPlatform.
        /// </summary>
        /// <param name="boundPlatformOS">The candidate BoundPlatformOS row.</param>
        /// <param name="shelfClass">SelectedShelfClass.</param>
        /// <returns>A bool denoting whether the currently-selected shelf class is compatible with the given BoundPlatform.</returns>
        private static bool BoundPlatformOSMatchesSelectedShelfClass(BoundPlatformOSRow boundPlatformOS, ShelfClass shelfClass)
        {
            // True when any bound shelf row of this platform/OS pairing refers to a shelf that
            // StorEffCompatibilityTracker.ShelfMatchesShelfClass accepts for the class; a pairing
            // with no shelf rows never matches.
            IEnumerable<BoundPlatformOSShelfRow> matchingShelves =
                from bposr in boundPlatformOS.GetBoundPlatformOSShelfRows()
                where StorEffCompatibilityTracker.ShelfMatchesShelfClass(bposr.ShelfRow, shelfClass)
                select bposr;

            return matchingShelves.Count() > 0;
        }
        #endregion

        #region Platform Model collection

        /// <summary>
        /// Examines current platform model selection (if any) and returns a bool denoting 
        /// whether it is compatible with the given newly proposed operating system release selection.
        /// </summary>
        /// <param name="release">The candidate operating system release row.</param>
        /// <returns>A bool denoting whether the currently-selected platform (if any) is compatible with the given release.</returns>
        private bool SelectedPlatformIsSupportedInThisRelease(OperatingSystemReleaseRow release)
        {
            // With no model chosen there is no constraint, so every release passes.
            if (selectedPlatformModel == null) return true;

            // Otherwise the release must have a bound platform row carrying the chosen model's
            // PlatformModelId.
            return
                release.GetBoundPlatformOSRows()
                .Where(bpos => bpos.PlatformModelId == selectedPlatformModel.PlatformModelId)
                .FirstOrDefault()
                != null;
        }

        /// <summary>
        /// Updates members related to the available platform models that apply per current user selection.
        /// </summary>
        private void AdjustAvailablePlatformModels()
        {
            // Starts from every supported platform/OS pairing and narrows it step by step; each
            // Where wraps the previous sequence, and nothing runs until the query is enumerated
            // below.
            IEnumerable<BoundPlatformOSRow> boundPlatforms = StorEffCompatibilityTracker.SupportedBoundPlatforms;
            
            // A null release means no release filter; otherwise only pairings with the chosen
            // release's OSId remain.
            if (selectedOperatingSystemRelease != null)
                boundPlatforms = boundPlatforms.Where(boundPlatform => boundPlatform.OSId == selectedOperatingSystemRelease.OSId);

            // ShelfClass.None means no shelf filter here.
            if (selectedShelfClass != ShelfClass.None)
                boundPlatforms = boundPlatforms.Where(boundPlatform => StorEffCompatibilityTracker.SupportsShelfClass(boundPlatform, selectedShelfClass));

            // Several pairings can share one model, for example one model bound to two releases,
            // so Distinct collapses them to a single row before the sort by Name.
            IOrderedEnumerable<PlatformModelRow> matchingModels = 
                (from boundPlatform in boundPlatforms select boundPlatform.PlatformModelRow)
                .Distinct()
                .OrderBy(platform => platform.Name);

            // Copying into a list with a leading null (the no-model entry) runs the query once, so
            // the result stays fixed until the next rebuild.
            List<PlatformModelRow> ModelsWithNullFirst = new List<PlatformModelRow>();
            ModelsWithNullFirst.Add(null);
            ModelsWithNullFirst.AddRange(matchingModels);
            availablePlatformModels = ModelsWithNullFirst;
            
            OnPropertyChanged("AvailablePlatformModels");
        }

        /// <summary>
        /// Examines current operating system release selection (if any) and returns a bool denoting 
        /// whether it is available on the given platform model.
        /// </summary>
        /// <param name="platform">The candidate platform model row.</param>
        /// <returns>A bool denoting whether the currently-selected release (if any) is available on the given platform model.</returns>
        private bool SelectedOperatingSystemReleaseIsAvailableOnThisPlatform(PlatformModelRow platform)
        {
            if (selectedOperatingSystemRelease == null) return true;

            return
                platform
                .GetBoundPlatformOSRows()
                .Where(bpos => bpos.PlatformModelId == platform.PlatformModelId)
                .FirstOrDefault()
                != null;
        }
        #endregion

        #region Shelf collection

        /// <summary>
        /// Updates members related to the available shelf subsystems that apply per current user selection.
        /// </summary>
        void AdjustAvailableShelfClasses()
        {
            // Picks the shelf candidates by which selections exist. With both chosen it uses the
            // single pairing of that model and release; with only a release, the union over that
            // release's supported platforms; with only a model, the union over that model's
            // supported versions; with neither, every ShelfClass value.
            if (selectedOperatingSystemRelease != null && selectedPlatformModel != null)
            {
                // VersionedSelves is indexed by release Version, which gives this model's pairing
                // with the chosen release.
                BoundPlatformOSRow platformPerSelections = selectedPlatformModel.VersionedSelves[selectedOperatingSystemRelease.Version];
                availableShelfClasses = StorEffCompatibilityTracker.GetSupportedShelfClasses(platformPerSelections);
            }
            else if (selectedOperatingSystemRelease != null)
            {
                // Platforms holds the release's pairings; only those that
                // StorEffCompatibilityTracker.IsSupportedByStorEff accepts contribute, and
                // Distinct removes a class supported by more than one of them.
                availableShelfClasses = 
                    (from pair in selectedOperatingSystemRelease.Platforms
                     where StorEffCompatibilityTracker.IsSupportedByStorEff(pair.Value)
                     select pair.Value)
                    .SelectMany(platform => StorEffCompatibilityTracker.GetSupportedShelfClasses(platform))
                    .Distinct();
            }
            else if (selectedPlatformModel != null)
            {
                // The same union is taken over the model's pairings with each release.
                availableShelfClasses =
                    (from pair in selectedPlatformModel.VersionedSelves
                     where StorEffCompatibilityTracker.IsSupportedByStorEff(pair.Value)
                     select pair.Value)
                    .SelectMany(platform => StorEffCompatibilityTracker.GetSupportedShelfClasses(platform)) // May create dups
                    .Distinct();
            }
            else
            {
                // With no selection every enum value is offered, ShelfClass.None included.
                availableShelfClasses = Enum.GetValues(typeof(ShelfClass)).Cast<ShelfClass>();
            }

            // The SATA filter applies on top of whichever candidate set was chosen above.
            if (UseSATADrivesOnly)
            {
                // A class stays when some BoundShelfDrive row pairs a shelf whose name starts with
                // the class's enum name with a drive whose type is exactly SATA. For example, a
                // class named X survives if any shelf named X-something carries a SATA drive. The
                // whole BoundShelfDrive table is scanned per class each time the query runs.
                availableShelfClasses = availableShelfClasses
                    .Where(shelfClass => shelfClass.Equals(ShelfClass.None) || // shelf class none is a special case. It means nothing is plugged into anything.
                                         LazyDataManagerLoader.DataManager.BoundShelfDrive.Where(shelfDrive => shelfDrive.ShelfRow.ShelfName.StartsWith(shelfClass.ToString())
                                                                                                                                               && shelfDrive.DriveRow.DriveType.Equals("SATA")).Count() > 0);
            }

            // Raised after every rebuild so bound shelf controls refresh.
            OnPropertyChanged("AvailableShelfClasses");
        }
        #endregion

        #region ONTAP version collection

        /// <summary>
        /// Applies the same release filter as AdjustAvailableOperatingSystemReleases, but returns
        /// version strings headed by Auto instead of rows headed by null, for use in a
        /// property-grid dropdown.
        /// </summary>
        public string[] ListOfSupportedONTAPVersions()
        {
            string[] autoVersion = new string[] { "Auto" };
            IEnumerable<string> matchingVersions =
                (from boundPlatform in StorEffCompatibilityTracker.SupportedBoundPlatforms
                 select boundPlatform.OperatingSystemReleaseRow)
                .Distinct()
                .Where(release => SelectedShelfIsSupportedInThisRelease(release))
                .Where(release => SelectedPlatformIsSupportedInThisRelease(release))
                .OrderByDescending(release => VersionSortKey(release.Version))
                .Select(release => release.Version);

            // Concat puts Auto first, and ToArray runs the query now, so the array reflects the
            // selections at the time of the call.
            return autoVersion.Concat(matchingVersions).ToArray();
        }

        /// <summary>
        /// Pads each run of digits in a version so that numeric parts compare by value.
        /// </summary>
        private static string VersionSortKey(string version)
        {
            return version == null ? null : Regex.Replace(version, @"\d+", m => m.Value.PadLeft(10, '0'));
        }
        #endregion
    }
}
