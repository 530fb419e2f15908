/*
 * Drives a three-step drill-down: the user picks a drive from the full list, which refills the
 * shelf list with shelves compatible with that drive, and picking a shelf then refills the version
 * list with versions compatible with both. Each list starts with a prompt entry (a wrapper around
 * null, or the text "Select Version") that is selected after every refill, so downstream choices
 * reset whenever an upstream one changes. Selections, read by the rest of the tool through the
 * interface, is rebuilt only when SelectedOperatingSystem is assigned. Picking an SSD drive sets a
 * warning message.
 */
namespace GaldaLor.Synergy.QuickPlatformSelector.ViewModel
{
    using System.Collections.Generic;
    using System.Collections.ObjectModel;
    using System.Linq;
    using static Data.DM;
    using CommonMath;
    using Model;
    using Util;

    /// <summary>
    /// View model for UserControl Select Drives.xaml.
    /// </summary>
    public class SelectDiskViewModel : PropertyNotifier, IExposeTheDiskShelfAndOperatingSystemSelections
    {
        /// <summary>
        /// Message displayed when an SSD drive is selected.
        /// </summary>
        private const string SSDErrorMessage = "Note:  A system with SSD disks must also include SATA, FC, or SAS disks to be valid.  Output is disabled.";

        /// <summary>
        /// Variable holding the selected drive.
        /// </summary>
        private SelectableDriveOption selectedDrive;

        /// <summary>
        /// Variable holding the selected shelf.
        /// </summary>
        private SelectableShelfOption selectedShelf;

        /// <summary>
        /// Variable holding the selected operating system.
        /// </summary>
        private string selectedOperatingSystem;

        /// <summary>
        /// Variable holding the disk selection error message.
        /// </summary>
        private string selectDiskErrorMessage;

        /// <summary>
        /// Variable holding the current selections.
        /// </summary>
        private DiskShelfAndOperatingSystemSelections selections;

        /// <summary>
        /// True while the operating systems collection is being refilled.
        /// </summary>
        private bool ShelvesInitializing;

        /// <summary>
        /// Creates an SelectDiskViewModel object.
        /// </summary>
        public SelectDiskViewModel()
        {
            // This is the only place in the class that fills Drives: the null placeholder comes
            // first, followed by every available drive.
            Drives
                = new ObservableCollection<SelectableDriveOption>(
                    this.WrapFuzzyDriveEnumerableAndInsertNullAtTop(FuzzyDriveShelfAndSystemSelectionForNewSystems.GetAvailableDrives()));

            // Both collections start empty and must exist before the SelectedDrive assignment
            // below, whose setter clears or refills Shelves.
            Shelves = new ObservableCollection<SelectableShelfOption>();
            OperatingSystems = new ObservableCollection<string>();

            // Assigning null runs SetSelections, so Selections holds an object from construction
            // on, with null drive and shelf and an empty version string.
            SelectedOperatingSystem = null;

            // Selects the placeholder, which takes the setter's null branch: Shelves is cleared
            // and the warning emptied. Single requires exactly one wrapper with a null drive, so
            // the available drives must contain no null entries, or construction throws.
            SelectedDrive = Drives.Single(driveWrapper => driveWrapper.FuzzyDrive == null);
        }

        /// <summary>
        /// Puts a placeholder wrapper around null in front of one wrapper per drive; Concat and
        /// Select are deferred, so the wrappers are created when the caller enumerates the result.
        /// </summary>
        private IEnumerable<SelectableDriveOption> WrapFuzzyDriveEnumerableAndInsertNullAtTop(IEnumerable<FuzzyDrive> fuzzyDrives)
        {
            var first = new[] { new SelectableDriveOption(null) }.AsEnumerable();
            return first.Concat(fuzzyDrives.Select(fuzzyDrive => new SelectableDriveOption(fuzzyDrive)));
        }

        /// <summary>
        /// Same shape as the drive version, for shelves; the placeholder renders as "Select a
        /// Shelf".
        /// </summary>
        private IEnumerable<SelectableShelfOption> WrapFuzzyShelfEnumerableAndInsertNullAtTop(IEnumerable<FuzzyShelf> fuzzyShelfs)
        {
            var first = new[] { new SelectableShelfOption(null) }.AsEnumerable();
            return first.Concat(fuzzyShelfs.Select(fuzzyShelf => new SelectableShelfOption(fuzzyShelf)));
        }

        /// <summary>
        /// SelectableDriveOption objects wrapping <see cref="CommonMath.FuzzyDrive"/> objects.
        /// </summary>
        public ObservableCollection<SelectableDriveOption> Drives { get; private set; }

        /// <summary>
        /// SelectableShelfOption objects wrapping <see cref="CommonMath.FuzzyShelf"/> objects.
        /// </summary>
        public ObservableCollection<SelectableShelfOption> Shelves { get; private set; }

        /// <summary>
        /// The names of compatible operating systems.
        /// </summary>
        public ObservableCollection<string> OperatingSystems { get; private set; }

        /// <summary>
        /// A drive wrapper corresponding to the <see cref="CommonMath.FuzzyDrive"/> selected in the
        /// Drives collection.
        /// </summary>
        public SelectableDriveOption SelectedDrive
        {
            get
            {
                return this.selectedDrive;
            }

            set
            {
                // The field is stored before the shelf list is rebuilt, so the SelectedShelf
                // setter reached below already sees the new drive. value must not be null, since
                // value.FuzzyDrive is read without a check.
                this.SetProperty(ref this.selectedDrive, value, "SelectedDrive");

                if (value.FuzzyDrive != null)
                {
                    // Replaces the shelf choices with those compatible with the new drive,
                    // placeholder first.
                    this.Shelves.UpdateFromEnumerable(
                        this.WrapFuzzyShelfEnumerableAndInsertNullAtTop(
                            FuzzyDriveShelfAndSystemSelectionForNewSystems.GetAvailableShelvesGivenDriveChoice(value.FuzzyDrive)));

                    // Resetting to the placeholder takes the SelectedShelf else branch, which
                    // clears OperatingSystems, so versions listed for the previous drive and shelf
                    // do not stay offered.
                    this.SelectedShelf = this.Shelves.Single(shelfWrapper => shelfWrapper.FuzzyShelf == null);

                    // Only an SSD drive produces the warning; any other real drive empties it
                    // again.
                    if (value.FuzzyDrive.DriveType.Equals(DriveType.SSD))
                    {
                        this.SelectDiskErrorMessage = SSDErrorMessage;
                    }
                    else
                    {
                        this.SelectDiskErrorMessage = string.Empty;
                    }
                }
                else
                {
                    // Returning to the placeholder empties the shelf choices and drops any SSD
                    // warning.
                    this.Shelves.Clear();
                    this.SelectedShelf = null;
                    this.SelectDiskErrorMessage = string.Empty;
                }
            }
        }

        /// <summary>
        /// A shelf wrapper corresponding to the <see cref="CommonMath.FuzzyShelf"/>  selected in
        /// the Shelves collection.
        /// </summary>
        public SelectableShelfOption SelectedShelf
        {
            get
            {
                return this.selectedShelf;
            }

            set
            {
                this.SetProperty(ref this.selectedShelf, value, "SelectedShelf");

                // Versions are listed only when both a real shelf and a real drive are chosen; a
                // null or placeholder on either side clears the list instead.
                if ((value != null) && (value.FuzzyShelf != null) && (this.SelectedDrive != null) && (this.SelectedDrive.FuzzyDrive != null))
                {
                    // While the flag is set, SetSelections returns at once, so any
                    // SelectedOperatingSystem assignment made while the version list is being
                    // replaced does not rebuild Selections from an intermediate state.
                    this.ShelvesInitializing = true;
                    // Each compatible release row contributes its Version string.
                    this.OperatingSystems.UpdateFromEnumerable(
                        FuzzyDriveShelfAndSystemSelectionForNewSystems.GetAvailableOperatingSystemsGivenDriveAndShelfChoice(this.SelectedDrive.FuzzyDrive, value.FuzzyShelf)
                            .Select(releaseRow => releaseRow.Version));
                    this.ShelvesInitializing = false;
                    // The prompt is inserted after the refill and after the flag is cleared, so it
                    // sits at index 0; selecting it next runs SetSelections with the flag off,
                    // publishing the new drive and shelf with an empty version.
                    this.OperatingSystems.Insert(0, "Select Version");
                    this.SelectedOperatingSystem = "Select Version";
                }
                else
                {
                    // Clearing also resets SelectedOperatingSystem, which rebuilds Selections.
                    this.OperatingSystems.Clear();
                    this.SelectedOperatingSystem = null;
                }
            }
        }

        /// <summary>
        /// The version of the operating system selected in the OperatingSystems collection.
        /// </summary>
        public string SelectedOperatingSystem
        {
            get
            {
                return this.selectedOperatingSystem;
            }

            set
            {
                // SetSelections runs on every assignment, whatever SetProperty does with an equal
                // value; it has no other caller, so drive and shelf changes reach Selections only
                // through a version assignment.
                this.SetProperty(ref this.selectedOperatingSystem, value, "SelectedOperatingSystem");
                this.SetSelections();
            }
        }

        /// <summary>
        /// An error message to be displayed on selection of a disk type that is not supported.
        /// </summary>
        public string SelectDiskErrorMessage
        {
            get
            {
                return this.selectDiskErrorMessage;
            }

            set
            {
                this.SetProperty(ref this.selectDiskErrorMessage, value, "SelectDiskErrorMessage");
            }
        }

        private void SetSelections()
        {
            // Set only while SelectedShelf refills OperatingSystems.
            if (this.ShelvesInitializing)
            {
                return;
            }

            // Each call assigns a fresh object. Placeholders map to null or empty: for example, a
            // real drive, the shelf placeholder and "Select Version" give that drive, a null shelf
            // and an empty version; the prompt is matched case-insensitively through ToLower.
            Selections
                = new DiskShelfAndOperatingSystemSelections
                {
                    SelectedDrive = (this.SelectedDrive != null) ? this.SelectedDrive.FuzzyDrive : null,
                    SelectedShelf = (this.SelectedShelf != null) ? this.SelectedShelf.FuzzyShelf : null,
                    SelectedOperatingSystem =
                        (!string.IsNullOrEmpty(this.SelectedOperatingSystem) &&
                         !this.SelectedOperatingSystem.ToLower().Equals("select version"))
                            ? this.selectedOperatingSystem
                            : string.Empty
                };
        }

        /// <summary>
        /// Gets the selected operating system name, the selected shelf, and the selected drive.
        /// </summary>
        public DiskShelfAndOperatingSystemSelections Selections
        {
            get
            {
                return this.selections;
            }

            // Private so only SetSelections replaces the snapshot; other code reads it through
            // IExposeTheDiskShelfAndOperatingSystemSelections.
            private set
            {
                this.SetProperty(ref this.selections, value, "Selections");
            }
        }

        /// <summary>
        /// Wraps a <see cref="FuzzyDrive"/> object and manages its selectability by the user.
        /// This is used to simplify the front end displays.
        /// </summary>
        public class SelectableDriveOption
        {
            /// <summary>
            /// Creates a SelectableDriveOption object.
            /// </summary>
            /// <param name="fuzzyDrive">The option to wrap.</param>
            public SelectableDriveOption(FuzzyDrive fuzzyDrive)
            {
                this.FuzzyDrive = fuzzyDrive;
            }

            /// <summary>
            /// Gets a FuzzyDrive object.
            /// </summary>
            public FuzzyDrive FuzzyDrive { get; private set; }

            /// <summary>
            /// True if <see cref="SelectableDriveOption"/> does not represent a null condition.
            /// </summary>
            public bool IsSelectable
            {
                get
                {
                    // False only for the placeholder wrapper created around null.
                    return this.FuzzyDrive != null;
                }
            }

            /// <summary>
            /// Gets string equal the drive part number on <see cref="FuzzyDrive"/> is not null.
            /// Otherwise returns a message that the user can interpret as directing him to select
            /// a drive.
            /// </summary>
            /// <returns>string</returns>
            public override string ToString()
            {
                // The placeholder supplies prompt text in place of a drive description.
                if (this.FuzzyDrive == null)
                {
                    return "Select a drive";
                }
                else
                {
                    return this.FuzzyDrive.ToString();
                }
            }

            /// <summary>
            /// Returns RawMarketingCapacity_GB on <see cref="FuzzyDrive"/> or, if null, int.MaxValue.
            /// </summary>
            public int Capacity
            {

                get
                {
                    // The placeholder reports int.MaxValue rather than reading a null drive.
                    if (this.FuzzyDrive == null)
                    {
                        return int.MaxValue;
                    }
                    else
                    {
                        return this.FuzzyDrive.RawMarketingCapacity_GB;
                    }
                }
            }
        }

        /// <summary>
        /// Wraps a <see cref="FuzzyShelf"/> object and manages its selectability by the user.
        /// This is used to simplify the front end displays.
        /// </summary>
        public class SelectableShelfOption
        {
            /// <summary>
            /// Creates a SelectableShelfOption object.
            /// </summary>
            /// <param name="fuzzyShelf">The option to wrap.</param>
            public SelectableShelfOption(FuzzyShelf fuzzyShelf)
            {
                this.FuzzyShelf = fuzzyShelf;
            }

            /// <summary>
            /// Gets a FuzzyShelf object.
            /// </summary>
            public FuzzyShelf FuzzyShelf { get; private set; }

            /// <summary>
            /// True if <see cref="SelectableShelfOption"/> does not represent a null condition.
            /// </summary>
            public bool IsSelectable
            {
                get
                {
                    // False only for the placeholder wrapper created around null.
                    return this.FuzzyShelf != null;
                }
            }

            /// <summary>
            /// Gets string equal the shelf part number on <see cref="FuzzyShelf"/> is not null.
            /// Otherwise returns a message that the user can interpret as directing him to select
            /// a shelf.
            /// </summary>
            /// <returns>string</returns>
            public override string ToString()
            {
                if (this.FuzzyShelf == null)
                {
                    return "Select a Shelf";
                }
                else
                {
                    // Real shelves are shown by their Name, not by FuzzyShelf.ToString().
                    return this.FuzzyShelf.Name.ToString();
                }
            }

            /// <summary>
            /// Returns the SlotCount on <see cref="FuzzyShelf"/> or, if null, int.MaxValue.
            /// </summary>
            public int SlotCount
            {
                get
                {
                    // The placeholder reports int.MaxValue rather than reading a null shelf.
                    if (this.FuzzyShelf == null)
                    {
                        return int.MaxValue;
                    }
                    else
                    {
                        return this.FuzzyShelf.SlotCount;
                    }
                }
            }
        }
    }
}
