/*
 * Presents one storage system to the WPF views and guards every edit that would change its
 * hardware: platform, OS release, internal drive model and count, controller names and deletion.
 * Each setter first checks the change against the existing drives and aggregates and, when it is
 * refused, reverts the selection later through the dispatcher. Accepted changes update the model
 * and run AccomodateChangesRaisedByBoundPlatformUpdate, which adjusts controllers, rebuilds
 * auto-built aggregates and refreshes the internal disk list. The constructor creates the option,
 * shelf group and aggregate child view models with a back reference to this object. Their
 * PropertyChanged events feed UpdateSystemSummaryView, which recalculates the per-system and
 * workspace summaries through the workspace's shared reporter. Property change notifications come
 * from the AutoNotifyPropertyChanged aspect, with explicit OnPropertyChanged calls wherever a
 * backing field or the model is changed directly.
 */
namespace GaldaLor.Synergy.StorageWorkBench.ViewModel
{
    using System;
    using System.Collections;
    using System.Collections.Generic;
    using System.Collections.ObjectModel;
    using System.Linq;
    using System.Threading;
    using System.Windows;
    using GaldaLor.Synergy.CommonMath;
    using GaldaLor.Synergy.Core.Aspects;
    using GaldaLor.Synergy.Core.Interfaces;
    using GaldaLor.Synergy.Core.ViewModelSupport;
    using GaldaLor.Synergy.Data;
    using static GaldaLor.Synergy.Data.DM;
    using GaldaLor.Synergy.Model.Building;
    using GaldaLor.Synergy.Model.Things;
    using GaldaLor.Synergy.Resources;
    using GaldaLor.Synergy.StorageWorkBench.Model;
    using GaldaLor.Synergy.StorageWorkBench.Util;
    using System.ComponentModel.DataAnnotations;
    using System.Windows.Threading;
    using System.ComponentModel;

    /// <summary>
    /// ViewModel for Single Storage System which wraps around the Model.
    /// </summary>
    [AutoNotifyPropertyChanged]
    public class StorageViewModel
    {
        #region Constant

        private const string DEFAULTONTAPVERISON = "7.3.2";

        #endregion

        #region Private Member
        /// <summary>
        /// Determine report summary
        /// </summary>
        private DetermineReportSummary summaryReporter;

        /// <summary>
        /// System buidler
        /// </summary>
        private StorageSystemBuilder systemBuilder;

        /// <summary>
        /// Scenario model.
        /// </summary>
        private ScenarioModel scenarioModel;

        /// <summary>
        /// Platform for the System.
        /// </summary>
        private PlatformModelRow selectedPlatform;

        /// <summary>
        /// SelectedInternalDisk
        /// </summary>
        private BoundedShelfDrive selectedInternalDisk;

        /// <summary>
        /// Number of internal drives
        /// </summary>
        private int numberOfInternalDisks;

        #endregion

        #region Public Properties

        /// <summary>
        /// currently selected system.
        /// </summary>
        public StorageSystem SelectedSystem { get; set; }

        /// <summary>
        /// Gets or sets supported platforms for the system.
        /// </summary>
        public ObservableCollection<PlatformModelRow> SupportedPlatforms { get; private set; }

        /// <summary>
        /// Gets or sets supported internal disk for the system.
        /// </summary>
        [AlsoNotifyForDerivedProperties("SupportInternalDisks", "ShowInternalDiskNumber")]
        public ObservableCollection<BoundedShelfDrive> SupportedInternalDisks { get; private set; }

        /// <summary>
        /// supported bound platform
        /// </summary>
        public ObservableCollection<BoundPlatformOSRow> SupportedBoundPlatform { get; private set; }
       
        /// <summary>
        /// Selected part of the Storage System with related shelf groups in this Storage system.
        /// </summary>
        public ShelfSummaryViewModel SelectedShelfGroups { get; set; }

        /// <summary>
        /// PCI Cards
        /// </summary>
        public PCICardViewModel SelectedPCICards { get; set; }

        /// <summary>
        /// Represents aggregates.
        /// </summary>
        public AggregateViewModel SelectedAggregates { get; set; }

        /// <summary>
        /// Represents Options.
        /// </summary>
        public SelectOptionsViewModel SelectedOptions { get; set; }

        /// <summary>
        /// Delete current system event handler
        /// </summary>
        public ComposableCommand DeleteCommand { get; private set; }

        /// <summary>
        /// Selected variable.
        /// </summary>
        public bool IsSelected { get; set; }

        /// <summary>
        /// Image for platform.
        /// </summary>
        public object Image { get; set; }

        /// <summary>
        /// Storage summary view.
        /// </summary>
        public StorageSummaryViewModel StorageSummary { get; private set; }

        /// <summary>
        /// Represents result and summary information.
        /// </summary>
        public SWBWorkspaceViewModel WorkSpaceViewMode { get; private set; }

        /// <summary>
        /// Collapse or expand for ShelfSummary and aggregate.
        /// </summary>
        public bool IsExpanded { get; set; }

        /// <summary>
        /// Aggregate Auto Update Handler
        /// </summary>
        public AggregateAutoUpdater AggregateUpdater { get; private set; }

        /// <summary>
        /// Name of the in the system.
        /// </summary>
        public string StorageSystemName 
        {
            // Joins the controller names in collection order with a backslash: controllers named a
            // and b give a\b, a single controller gives its name alone, and a system without
            // controllers gives an empty string.
            get
            {
                string storageSystemName = string.Empty;
                this.SelectedSystem.Controllers.ToList().ForEach(c => storageSystemName = storageSystemName.Length == 0 ? c.Name : string.Format("{0}\\{1}", storageSystemName, c.Name));
                
                return storageSystemName;
            }

            set
            {
                // With two controllers the value must contain at least one backslash, otherwise
                // ElementAt(1) throws; it is split and the first two parts name the first and
                // second controller, so a\b renames them to a and b.
                string hostName = value;
                if (this.SelectedSystem.Controllers.ElementAtOrDefault(1) != null)
                {
                    string[] names = hostName.Split('\\');
                    this.SelectedSystem.Controllers.First().Name = names.ElementAt(0);
                    this.SelectedSystem.Controllers.ElementAtOrDefault(1).Name = names.ElementAt(1);
                }
                else
                {
                    this.SelectedSystem.Controllers.First().Name = hostName;
                }

                // The system name keeps the whole entered text, backslash included, while the
                // getter reads names back from the controllers; CanEditName is cleared after every
                // accepted rename.
                this.SelectedSystem.Name = hostName;
                this.CanEditName = false;
            }
        }

        /// <summary>
        /// Gets or sets a value indicating whether check text box read only or not
        /// </summary>
        public bool CanEditName { get; set; }

        /// <summary>
        /// Double click to edite the system name
        /// </summary>
        public ComposableCommand EditNameCommand { get; private set; }

        /// <summary>
        /// gets or sets text box read only
        /// </summary>
        private bool textReadOnly = true;

        public ComposableCommand TextBoxDoubleClickCommand { get; private set; }

        /// <summary>
        /// Edit Name
        /// </summary>
        public void EditNamePressed()
        {
            // The edit dialog is requested through the mediator with a new
            // EditStorageSystemNameViewModel wrapping this instance, and StorageSystemName is
            // raised afterwards so bindings reread the joined controller names.
            Mediator.Instance.NotifyColleagues(ViewModelMessages.ShowEditStorageSystemName, new EditStorageSystemNameViewModel(this));
            ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("StorageSystemName");
        }

        /// <summary>
        /// Gets Name change event.
        /// </summary>
        public ComposableCommand LostFocusCommand { get; private set; }

        /// <summary>
        /// Gets or Set StorageSystemImageOpacity
        /// </summary>
        public decimal ImageOpacity { get; set; }

        /// <summary>
        /// Lost focus event.
        /// </summary>
        public void LostFocus()
        {
            // Only resets the read-only flag; no pending name text is committed or validated here.
            this.TextReadOnly = true;
        }

        /// <summary>
        /// Gets or sets Storage
        /// </summary>
        public bool TextReadOnly
        {
            get
            {
                return this.textReadOnly;
            }

            set
            {
                this.textReadOnly = value;
            }
        }

        /// <summary>
        /// A double-click on the name box opens the same edit dialog as EditNameCommand.
        /// </summary>
        private void MouseDoubleClick()
        {
            this.EditNamePressed();
        }

        /// <summary>
        /// Deletes current Storage System.
        /// </summary>
        public void DeleteButtonPressed()
        {
            // Confirmation is asked only when the system already holds drives; with AllDrives null
            // or empty the system is deleted without a prompt, and answering No leaves the model
            // untouched.
            if (this.SelectedSystem.AllDrives != null && this.SelectedSystem.AllDrives.Count > 0)
            {
                if (MessageBox.Show("Storage has been configured on the system. Are you sure you want to delete the Storage System?", "Delete", MessageBoxButton.YesNo) == MessageBoxResult.No)
                {
                    return;
                }
            }

            this.SelectedSystem.Delete();
        }

        /// <summary>
        /// Gets Platform Type for the system.
        /// </summary>
        public PlatformModelRow SelectedPlatform
        {
            get
            {
                return this.selectedPlatform;
            }

            set
            {
                // The new value is stored before any check runs, so the getter already returns the
                // new platform while the checks and message boxes run; a refused change is undone
                // only later by resetSelection.
                PlatformModelRow origValue = this.selectedPlatform;
                this.selectedPlatform = value;
                Action resetSelection = () =>
                {
                    // The revert is queued at ContextIdle instead of being applied here, so it
                    // runs after the binding that called this setter has finished; the later
                    // OnPropertyChanged then pushes the restored platform back into the combo box.
                    System.Windows.Application.Current.Dispatcher.BeginInvoke(DispatcherPriority.ContextIdle, new ThreadStart(() =>
                    {
                        this.selectedPlatform = origValue;
                        ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("SelectedPlatform");
                    }));
                };

                // A null value is stored in the field with no further checks and no cascade.
                if (null != value)
                {
                    // Moving from a platform for which IsVSeriesSystem is false to one for which
                    // it is true needs the user's consent through
                    // SWBWorkspaceViewModel.IsContinueIfVSeries; moving in any other direction
                    // asks nothing.
                    if (value.IsVSeriesSystem() && !this.SelectedSystem.BoundPlatformIfKnown.PlatformModelRow.IsVSeriesSystem() && !SWBWorkspaceViewModel.IsContinueIfVSeries())
                    {
                        resetSelection();
                    }
                    else
                    {
                        // When an embedded shelf exists, DriveDeleteHelper must accept deleting
                        // the embedded shelves, which are passed together with their count;
                        // GetEmbededShelves is a deferred query and is evaluated anew on each of
                        // its three calls here.
                        DriveDeleteHelper deleteHelper = new DriveDeleteHelper(this.SelectedSystem, this.GetAutoBuildAggrSetting());
                        if (this.GetEmbededShelves().Count() > 0 && !deleteHelper.CanDriveDeleted(this.GetEmbededShelves().ToList(), this.GetEmbededShelves().Count()))
                        {
                            resetSelection();
                        }
                        else
                        {
                            // With automatic aggregate building off, any manually created
                            // aggregate blocks the change; HasManualCreatedAggregate is reached
                            // only when aggrAutoBuild is false, so it always receives false here.
                            var systemAggrSetting = this.WorkSpaceViewMode.MySWBSetting.GetSystemAutoAggrBuildSetting(this.SelectedSystem);
                            var aggrAutoBuild = systemAggrSetting.AutoAggregateBuild;
                            if (!aggrAutoBuild && this.SelectedSystem.HasManualCreatedAggregate(aggrAutoBuild))
                            {
                                MessageBox.Show("Model can not be changed since non-auto aggregates exist!", "Invalid Operation");
                                resetSelection();
                            }
                            else
                            {
                                // The accepted path runs in this order. First the OS release list
                                // is rebuilt for the new platform and a release is picked, which
                                // runs the SelectedBoundPlatform setter with its own checks. Then
                                // controllers, aggregates and internal disks are adjusted to the
                                // bound platform, the aggregate views are refreshed and the image
                                // is reloaded.
                                this.GetSupportedBoundPlatformBasedOnPlatformAndDrives(value, true);
                                if (this.SelectedSystem.BoundPlatformIfKnown.Version.StartsWith("7.") && this.Has64BitAggr())
                                {
                                    resetSelection();
                                    return;
                                }

                                this.AccomodateChangesRaisedByBoundPlatformUpdate();
                                this.SelectedAggregates.UpdateAggregateViews();
                                this.UpdateImage();
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Gets or sets Platform OS type
        /// </summary>
        public BoundPlatformOSRow SelectedBoundPlatform
        {
            get
            {
                return this.SelectedSystem.BoundPlatformIfKnown;
            }

            set
            {
                // A null value is ignored entirely, and the model's bound platform stays
                // unchanged.
                if (null != value)
                {
                    // The model is updated before validation so the checks below read the
                    // candidate release; oldValue is what a refused change restores through the
                    // dispatcher, with the same deferred pattern as SelectedPlatform.
                    BoundPlatformOSRow oldValue = this.SelectedSystem.BoundPlatformIfKnown;
                    this.SelectedSystem.BoundPlatformIfKnown = value;
                    System.Action resetSelection = () =>
                    {
                        System.Windows.Application.Current.Dispatcher.BeginInvoke(DispatcherPriority.ContextIdle, new ThreadStart(() =>
                        {
                            this.SelectedSystem.BoundPlatformIfKnown = oldValue;
                            ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("SelectedBoundPlatform");
                        }));
                    };
                    // A release whose version begins with 7. is refused while any controller holds
                    // a 64-bit aggregate: moving to version 7.1 with one such aggregate shows the
                    // message and restores oldValue.
                    if (this.SelectedSystem.BoundPlatformIfKnown.Version.StartsWith("7.") && this.Has64BitAggr())
                    {
                        MessageBox.Show("ONTAP version can not be changed to ONTAP " + this.SelectedSystem.BoundPlatformIfKnown.Version + " since there is 64Bit Aggregate in the system!", "ONTAP version is not valid");
                        resetSelection();
                    }
                    else
                    {
                        var systemAggrSetting = this.WorkSpaceViewMode.MySWBSetting.GetSystemAutoAggrBuildSetting(this.SelectedSystem);
                        var aggrAutoBuild = systemAggrSetting.AutoAggregateBuild;
                        if (!aggrAutoBuild && this.SelectedSystem.HasManualCreatedAggregate(aggrAutoBuild))
                        {
                            MessageBox.Show("ONTAP version can not be changed since non-auto aggregates exist!", "Invalid Operation");
                            resetSelection();
                        }
                        else
                        {
                            // Repeats the assignment made above, then carries the release change
                            // into controllers, aggregates and internal disks.
                            this.SelectedSystem.BoundPlatformIfKnown = value;
                            this.AccomodateChangesRaisedByBoundPlatformUpdate();
                        }
                    }
                }
            }
        }
              
        /// <summary>
        /// check the ontap contains 64bit aggr or not
        /// </summary>
        /// <returns>check bool value</returns>
        private bool Has64BitAggr()
        {
            // Collects every 64-bit aggregate across all controllers and reports whether any was
            // found; a system with no controllers or no aggregates gives false.
            List<Aggregate> aggregates = new List<Aggregate>();
            this.SelectedSystem.Controllers.ToList().ForEach(s => s.Aggregates.ToList().ForEach(d =>
               {
                   if (d.AggrType == GaldaLor.Synergy.CommonMath.AggregateType.AGGREGATE_64BIT)
                   {
                       aggregates.Add(d);
                   }
               }));

            if (aggregates.Count != 0)
            {
                return true;
            }

            return false;
        }

        /// <summary>
        /// Gets or sets Selected Internal Disk
        /// </summary>
        [AlsoNotifyForDerivedProperties("ShowInternalDiskNumber")]
        public BoundedShelfDrive SelectedInternalDisk
        {
            get
            {
                return this.selectedInternalDisk;
            }

            set
            {
                // The helper is built with the current per-system auto aggregate setting. It is
                // consulted only when a disk is already selected and an embedded shelf exists,
                // because only then are existing drives replaced.
                DriveDeleteHelper deleteHelper = new DriveDeleteHelper(this.SelectedSystem, this.GetAutoBuildAggrSetting());

                // A refused change leaves both fields as they were and raises nothing, so the view
                // keeps showing the previous selection.
                if (this.selectedInternalDisk != null && this.GetEmbededShelves().Count() > 0 && !deleteHelper.CanDriveDeleted(this.GetEmbededShelves().ToList(), this.GetEmbededShelves().Count()))
                {
                }
                else
                {
                    // Null sets the count to zero but keeps the old disk in the field;
                    // UpdateInternalDrives then sees a count of zero and removes the embedded
                    // shelves.
                    if (null == value)
                    {
                        this.numberOfInternalDisks = 0;
                    }
                    else
                    {
                        this.selectedInternalDisk = value;
                        // Choosing a disk fills the internal shelf to the platform maximum: with
                        // MaxInternalDisks of 12, twelve drives of the chosen model are requested.
                        // On a system that is not embedded MaxInternalDisks is 0, so the embedded
                        // shelves are removed instead.
                        this.numberOfInternalDisks = this.MaxInternalDisks;
                    }

                    this.UpdateInternalDrives(this.selectedInternalDisk, this.numberOfInternalDisks);
                    this.SelectedAggregates.UpdateAggregateViews();

                    // Trigger an update manually for the internal drives
                    ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("NumberOfInternalDisks");
                }
            }
        }

        /// <summary>
        /// Gets or sets Number of Internal Disks
        /// </summary>
        public int NumberOfInternalDisks
        {
            get
            {
                return this.numberOfInternalDisks;
            }

            set
            {
                DriveDeleteHelper deleteHelper = new DriveDeleteHelper(this.SelectedSystem, this.GetAutoBuildAggrSetting());

                // Only reductions are checked with DriveDeleteHelper, because only they delete
                // drives; increases and equal values are always applied. A refused reduction keeps
                // the old count and raises nothing.
                if (value < this.numberOfInternalDisks && !deleteHelper.CanDriveDeleted(this.GetEmbededShelves().ToList(), this.GetEmbededShelves().Count()))
                {
                }
                else
                {
                    // The field is set before UpdateInternalDrives, which reads it to decide
                    // whether any drives are added.
                    this.numberOfInternalDisks = value;
                    this.UpdateInternalDrives(this.selectedInternalDisk, this.numberOfInternalDisks);
                    this.SelectedAggregates.UpdateAggregateViews();
                }
            }
        }

        /// <summary>
        /// Update Image based on Platform.
        /// </summary>
        private void UpdateImage()
        {
            // The image is looked up from the bound platform's rack units and image identifiers
            // with a fallback, so it must be refreshed after every platform change.
            // Where WPF cannot be loaded (Mono) the lookup fails and the system carries no picture.
            try
            {
                this.Image = new Func<object>(() => PlatformImages.GetPlatformImageByNameWithFallback(
                    this.SelectedSystem.BoundPlatformIfKnown.PlatformModelRow.RackUnits,
                    this.SelectedSystem.BoundPlatformIfKnown.PlatformModelRow.GetIdentifiersForImageLookups()))();
            }
            catch (System.IO.FileNotFoundException)
            {
            }
        }
        #endregion

        #region Public Method
        /// <summary>
        /// Filter all of the supported platform for UI to choose from.
        /// </summary>
        public void GetSupportedPlatform()
        {
            // When AllDrives is null the full supported list replaces the collection; otherwise
            // the list is filtered against the current shelf groups.
            if (null != this.SelectedSystem.AllDrives)
            {
                ObservableCollection<PlatformModelRow> galdaLorSupportedPlatform = GaldaLorSupportedPlatform.GetGaldaLorSupportPlatform();
                // The current platform stays as the first entry of the same collection instance,
                // so the existing selection stays in the list the combo box is bound to.
                PlatformModelRow myCurrentPlatformRow = this.SelectedPlatform;

                if (null == this.SupportedPlatforms)
                {
                    this.SupportedPlatforms = new ObservableCollection<PlatformModelRow>();
                    this.SupportedPlatforms.Add(myCurrentPlatformRow);
                }
                else
                {
                    // Iterates a ToList snapshot so entries can be removed from the observable
                    // collection inside the loop; every entry except the selected platform is
                    // dropped.
                    this.SupportedPlatforms.ToList().ForEach(p =>
                    {
                        if (!p.Equals(this.SelectedPlatform))
                        {
                            this.SupportedPlatforms.Remove(p);
                        }
                    });
                }

                // A platform qualifies when at least one of its bound OS rows supports every shelf
                // group: the inner loop stops at the first unsupported group, and the outer loop
                // stops at the first row that supports them all. With no shelf groups the flag
                // stays true and every platform qualifies.
                bool platformSupportAllShelfGroups = true;

                foreach (PlatformModelRow pr in galdaLorSupportedPlatform.ToList())
                {
                    if (SelectedShelfGroups.ShelfGroupViews.Count > 0)
                    {
                        foreach (BoundPlatformOSRow boundPlatformOSRow in pr.GetBoundPlatformOSRows())
                        {
                            platformSupportAllShelfGroups = true;

                            foreach (ShelfGroupViewModel shelfGroupView in this.SelectedShelfGroups.ShelfGroupViews)
                            {
                                if (!StorageSystemShelfGroupFactory.IsBoundPlatformSupportThisShelfGroup(boundPlatformOSRow, shelfGroupView.MyShelfGroup))
                                {
                                    platformSupportAllShelfGroups = false;
                                    break;
                                }
                            }

                            if (platformSupportAllShelfGroups)
                            {
                                break;
                            }
                        }
                    }

                    // The selected platform is skipped because it is already the first entry, so
                    // it never appears twice.
                    if (platformSupportAllShelfGroups && !pr.Equals(this.SelectedPlatform))
                    {
                        this.SupportedPlatforms.Add(pr);
                    }
                }

                ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("SupportedPlatforms");
            }
            else
            {
                // Without drive data there is nothing to filter against, so the collection is
                // replaced by the whole supported list.
                this.SupportedPlatforms = GaldaLorSupportedPlatform.GetGaldaLorSupportPlatform();
            }
        }

        /// <summary>
        /// get supported platform when shelf group has been changed.
        /// </summary>
        public void GetSupportedBoundPlatformWhenShelfGroupCollectionChanged()
        {
            // Order matters here: the platform list is refreshed first, then the OS release list
            // is filtered for the still-selected platform without forcing a new release choice.
            this.GetSupportedPlatform();
            this.GetSupportedBoundPlatformBasedOnPlatformAndDrives(this.SelectedPlatform, false);
        }

        /// <summary>
        /// Filter all of the supported bound platform os for UI to choose from.
        /// </summary>
        /// <param name="model">select platform model</param>
        /// <param name="isSelectedBoundPlatformChanged">indicate whether selected bound platform os changed or not</param>
        private void GetSupportedBoundPlatformBasedOnPlatformAndDrives(PlatformModelRow model, bool isSelectedBoundPlatformChanged)
        {
            if (null != this.SelectedSystem.AllDrives)
            {
                // The current release row is captured before the list changes, so its version can
                // be matched against the new platform's releases below.
                OperatingSystemReleaseRow myONTAPReleaseRow = this.SelectedBoundPlatform.OperatingSystemReleaseRow;

                // After a platform change the list is cleared completely. Otherwise the current
                // release is kept in place and everything else is removed, as for
                // SupportedPlatforms. Clear needs the collection to exist, which the constructor's
                // earlier call with false ensures.
                if (isSelectedBoundPlatformChanged)
                {
                    this.SupportedBoundPlatform.Clear();
                }
                else
                {
                    if (null == this.SupportedBoundPlatform)
                    {
                        this.SupportedBoundPlatform = new ObservableCollection<BoundPlatformOSRow>();
                        this.SupportedBoundPlatform.Add(this.SelectedBoundPlatform);
                    }
                    else
                    {
                        this.SupportedBoundPlatform.ToList().ForEach(p =>
                        {
                            if (!p.Equals(this.SelectedBoundPlatform))
                            {
                                this.SupportedBoundPlatform.Remove(p);
                            }
                        });
                    }
                }

                ObservableCollection<BoundPlatformOSRow> BoundedPlatformOSRowSupportCurrentSystemPlatform = GaldaLorSupportedPlatform.GetBoundedPlatformOSRows(model);
                // Shelf groups are derived fresh from the model's shelves and drives, not from the
                // shelf group views. A release is added only when it supports all of them and is
                // not the current one.
                ObservableCollection<ShelfGroup> systemAllShelfGroups = StorageSystemShelfGroupFactory.DeriveShelfGroupFromShelvesAndDrives(this.SelectedSystem, false);

                foreach (BoundPlatformOSRow bopr in BoundedPlatformOSRowSupportCurrentSystemPlatform.ToList())
                {
                    if (StorageSystemShelfGroupFactory.IsBoundPlatformSupportAllShelfGroupsInSystem(bopr, systemAllShelfGroups) && !bopr.Equals(this.SelectedBoundPlatform))
                    {
                        this.SupportedBoundPlatform.Add(bopr);
                    }
                }

                ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("SupportedBoundPlatform");

                // The release with the same version as before is preferred; if none or more than
                // one matches, Single throws and the last supported release is taken. For example,
                // with 8.0 selected and releases 8.0 and 8.1 offered, 8.0 is kept. Either
                // assignment goes through the SelectedBoundPlatform setter, which may still refuse
                // it and revert.
                if (isSelectedBoundPlatformChanged)
                {
                    try
                    {
                        this.SelectedBoundPlatform = this.SupportedBoundPlatform.Where(bp => bp.OperatingSystemReleaseRow.Version == myONTAPReleaseRow.Version).Single();
                    }
                    catch
                    {
                        this.SelectedBoundPlatform = this.SupportedBoundPlatform.Last();
                    }

                    ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("SelectedBoundPlatform");
                }
            }
            else
            {
                //// There is no drives, so it needs to refresh the list even if the list is not refreshed from old version data. 
                this.SupportedBoundPlatform = GaldaLorSupportedPlatform.GetBoundedPlatformOSRows(this.SelectedPlatform);
            }
        }

        /// <summary>
        /// Updates drives in the internal shelf.
        /// </summary>
        /// <param name="selectedDrive">the current selected drive which is used to create internal drive</param>
        /// <param name="numberOfinternalDisks">the number of internal disks</param>
        private void UpdateInternalDrives(BoundedShelfDrive selectedDrive, int numberOfinternalDisks)
        {
            // A count of zero or no drive model removes every embedded shelf.
            if (numberOfinternalDisks == 0 || null == selectedDrive)
            {
                this.CleanInternalShelf();
            }
            else if (this.numberOfInternalDisks > 0)
            {
                // Starts by assuming the whole count is new; this is reduced below when the
                // internal shelf already holds the same drive model.
                var diskNumberNeedToBeAdded = numberOfinternalDisks;

                if (null != this.SelectedSystem.Shelves)
                {
                    var internalShelves = this.SelectedSystem.Shelves.Where(sd => sd.IsEmbedded);

                    if (internalShelves.Count() > 0)
                    {
                        // Compares the physical model of the first drive on the first embedded
                        // shelf with the chosen model; a shelf with no drive is replaced below.
                        if (internalShelves.FirstOrDefault().Drives.FirstOrDefault() != null && internalShelves.FirstOrDefault().Drives.FirstOrDefault().PhysicalModelIfKnown.Equals(selectedDrive.DriveRow))
                        {
                            // Same drive model on the internal shelf: only the difference in count is added or removed.
                            diskNumberNeedToBeAdded = numberOfinternalDisks - internalShelves.FirstOrDefault().Drives.Count;
                            // For a smaller count, drives are deleted one by one from the first
                            // embedded shelf until the difference is used up: reducing 12 drives
                            // to 8 gives -4, and four deletions bring it back to 0. For a larger
                            // count, raising 8 to 12 leaves 4 to add below.
                            if (diskNumberNeedToBeAdded < 0)
                            {
                                foreach (var internalDrive in internalShelves.ToList().FirstOrDefault().Drives.ToList())
                                {
                                    internalDrive.Delete();

                                    diskNumberNeedToBeAdded++;
                                    if (diskNumberNeedToBeAdded == 0)
                                    {
                                        break;
                                    }
                                }
                            }
                        }
                        else
                        {
                            // A different drive model replaces all embedded shelves, so the full
                            // requested count is added afresh.
                            internalShelves.ToList().ForEach(shelf => shelf.Delete());
                        }
                    }                    
                }

                if (diskNumberNeedToBeAdded > 0)
                {
                    // The factory creates the missing embedded drives with the auto aggregate
                    // setting; after a model swap this is the full count, for example 12.
                    StorageSystemShelfGroupFactory.AddEmbeddedDrives(this.SelectedSystem, selectedDrive, diskNumberNeedToBeAdded, this.GetAutoBuildAggrSetting());
                }
            }

            // The capacity summary is refreshed on every path, the zero-disk cleanup included.
            this.SelectedShelfGroups.UpdateDiskDriveCapacitySummary();
        }

        /// <summary>
        /// Check storage over limit or not
        /// </summary>
        public void CheckOverLimit()
        {
            // Exceeding either limit, the drive count or the external shelf count, turns the
            // border red; otherwise it returns to the same colour value the constructor sets.
            if (this.SelectedSystem.IsDriveCountExceedMaxDriveLimit() || this.SelectedSystem.IsShelfCountExceedMaxExtShelfLimit())
            {
                this.BorderBrushColor = "Red";
            }
            else
            {
                this.BorderBrushColor = "#0065c7";
            }
        }

        /// <summary>
        /// border color for showing over limit
        /// </summary>
        private string borderBrushColor;

        /// <summary>
        /// update border color
        /// </summary>
        public string BorderBrushColor
        {
            get
            {
                return this.borderBrushColor;
            }

            private set
            {
                this.borderBrushColor = value;
            }
        }

        /// <summary>
        /// Updates current storage system's drive count and capital.
        /// Implementes PropertyChangedEventHandler.
        /// </summary>
        /// <param name="sender">Property Chaged.</param>
        /// <param name="e">Event Argument.</param>
        public void UpdateSystemSummaryView(object sender, PropertyChangedEventArgs e)
        {
            // The reporter is shared with the workspace, so the system is recalculated first and
            // then both the per-system and the workspace-wide results are rebuilt from it. sender
            // and e are not read, which is why the constructor can pass null.
            this.summaryReporter.ReCalculateSystem(this.SelectedSystem);
            this.StorageSummary.BuildResult(this.summaryReporter.GetSystemDriveCountAndCapacity(this.SelectedSystem));
            this.WorkSpaceViewMode.ResultSummary.BuildResult(this.summaryReporter.GetModelDriveCountAndCapacity());
        }

        /// <summary>
        /// Event handeler for Option change.
        /// </summary>
        /// <param name="sender">Sender Object.</param>
        /// <param name="e">Event Args.</param>
        public void HandleOptionChanges(object sender, PropertyChangedEventArgs e)
        {
            // Changes to these three option properties return early without recalculating. Every
            // other option change refreshes the shelf capacity summary and then the system and
            // workspace summaries, in that order.
            if (e.PropertyName == "IsHotSpareSliderEnabled" || e.PropertyName == "IsSyncMirrorOptionEnabled"
                || e.PropertyName == "ShowRaidSizeManualSlider")
            {
                return;
            }

            this.SelectedShelfGroups.UpdateDiskDriveCapacitySummary();            
            this.UpdateSystemSummaryView(sender, e);
        }

        /// <summary>
        /// adjustment if bounded Platform is changed after user manually adjust controller count
        /// </summary>
        public void AccomodateChangesRaisedByBoundPlatformUpdate()
        {
            // When the platform has one controller but the system has two, the secondary's
            // aggregates and their drives are moved to the primary before the secondary is
            // deleted, so they are not removed with it.
            if (this.SelectedSystem.BoundPlatformIfKnown.PlatformModelRow.GetControllerCount() == 1 && this.SelectedSystem.HasTwoControllers)
            {
                var primaryController = this.SelectedSystem.Controllers.FirstOrDefault();
                var secondaryController = this.SelectedSystem.Controllers.Last();

                foreach (var aggregate in secondaryController.Aggregates.ToList())
                {
                    ////Need to check if the primary controller has an aggregate of same name. If yes, we will change the name of the secondary's aggregate.
                    if (primaryController.IsAggrNameExisted(aggregate.Name))
                    {
                        // A clashing name is replaced by the next free name that the primary
                        // generates from the prefix aggr, so the moved aggregates can sit beside
                        // the primary's own aggregates.
                        aggregate.Name = primaryController.GetNextUncontestedAggregateName("aggr");
                    }


                    aggregate.Controller = primaryController;
                    // A moved aggregate is no longer marked as a dedicated root.
                    aggregate.IsDedicatedRoot = false;
                    aggregate.Drives.ToList().ForEach(d => d.OwningController = primaryController);
                }

                // The views are updated while the secondary controller still exists, and it is
                // deleted only afterwards.
                this.SelectedAggregates.UpdateAggregateViews();

                secondaryController.Delete();
                ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("StorageSystemName");
            }
            else if (this.SelectedSystem.BoundPlatformIfKnown.PlatformModelRow.GetControllerCount() == 2 && !this.SelectedSystem.HasTwoControllers)
            {
                // When the platform has two controllers but the system has one, a second
                // controller is named through DetermineNewControllerName from the scenario and
                // linked to this system through its StorageSystem property; StorageSystemName then
                // shows both names.
                Controller secondaryController = new Controller();
                secondaryController.Name = DetermineNewControllerName.DetermineControllerName(this.scenarioModel);
                secondaryController.StorageSystem = this.SelectedSystem;
                ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("StorageSystemName");
            }

            // Auto-built aggregates are rebuilt for the new controller layout before the internal
            // disk list is replaced for the new bound platform.
            this.RecreateAggregatesIfAutoAggregateCreationIsTrue();

            this.SupportedInternalDisks = BoundedShelfDriveForNewSystem.GetInternalDisks(this.SelectedSystem.BoundPlatformIfKnown);

            // A selected internal disk whose drive row the new bound platform does not offer is
            // cleared in the field only; its drives are not removed here.
            if (this.selectedInternalDisk != null && !this.SupportedInternalDisks.ToList().Any(d => d.DriveRow.Equals(this.selectedInternalDisk.DriveRow)))
            {
                this.selectedInternalDisk = null;
            }

            ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("SelectedInternalDisk");
            ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("SupportedInternalDisks");
            ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("MaxInternalDisks");
            
            ((IHaveOnPropertyChangedMethod)this.SelectedAggregates).OnPropertyChanged("IsPartnerVisible");
            // Finally the shelf groups rebuild their selectable shelf drives and capacity summary,
            // the sync mirror option status is recomputed, and the PCI slots follow the platform.
            this.SelectedShelfGroups.CreateSupportedShelfDriveCollection();
            this.SelectedShelfGroups.UpdateDiskDriveCapacitySummary();
            this.SelectedOptions.SetSyncmirrorOptionStatus();
            this.SelectedPCICards.UpdatePCICards();
        }

        /// <summary>
        /// if the auto aggregate creation is true, after the following action: create, repurpose,  retire, Change ONTAP version, Change platform and Change V-series, we need to recreate the aggregates.
        /// </summary>
        private void RecreateAggregatesIfAutoAggregateCreationIsTrue()
        {
            // This runs only with automatic aggregate building on. All aggregates of the first
            // controller, and of the last one when there are two or more, are deleted, then
            // AggregateBuilder fills the system again using the root aggregate setting. With the
            // setting off, existing aggregates are left alone.
            var systemAggrSetting = this.WorkSpaceViewMode.MySWBSetting.GetSystemAutoAggrBuildSetting(this.SelectedSystem);

            if (systemAggrSetting.AutoAggregateBuild)
            {
                var primaryController = this.SelectedSystem.Controllers.FirstOrDefault();
                primaryController.Aggregates.DeleteAll();

                if (this.SelectedSystem.Controllers.Count > 1)
                {
                    var secondaryController = this.SelectedSystem.Controllers.Last();
                    secondaryController.Aggregates.DeleteAll();
                }

                AggregateBuilder aggregateBuilder = new AggregateBuilder(this.SelectedSystem);
                aggregateBuilder.FillWithAggregates(systemAggrSetting.RootAggregate);
            }
        }

        /// <summary>
        /// Update internal shelves
        /// </summary>
        private void CleanInternalShelf()
        {
            // Every embedded shelf is deleted; a ToList copy is taken first because deleting
            // changes the Shelves collection the query reads.
            if (null != this.SelectedSystem.Shelves)
            {
                var internalShelves = this.GetEmbededShelves();
                if (internalShelves.Count() > 0)
                {
                    internalShelves.ToList().ForEach(shelf => shelf.Delete());
                }
            }
        }

        /// <summary>
        /// get embeded shelves
        /// </summary>
        /// <returns>embeded shelves</returns>
        private IEnumerable<Shelf> GetEmbededShelves()
        {
            // A deferred query over Shelves: each enumeration reflects the current shelves, and
            // Shelves must not be null when it is enumerated.
            return this.SelectedSystem.Shelves.Where(sd => sd.IsEmbedded);
        }

        /// <summary>
        /// Check CP 7222906
        /// Check if the system name already exists in scenario model. 
        /// If the sytem already exists then ask the user to provide another name for the system.
        /// </summary>
        /// <param name="hostname1">system name</param>
        /// <param name="hostname2">system name</param>
        /// <returns>A value indicating whether system name change is allowed.</returns>
        public bool CheckIfSystemNameAlreadyExists(string hostname1, string hostname2)
        {
            // Checks run in order, and the first failure shows a message and returns false. The
            // order is identical names for the two controllers, then the first name in another
            // system, then the second name if one was given. hostname1 must not be null; hostname2
            // may be null or empty for a single controller.
            if (hostname1.Equals(hostname2))
            {
                MessageBox.Show("Host name of both the controllers should be different.", "Duplicate Name", MessageBoxButton.OK, MessageBoxImage.Hand);
                return false;
            }

            if (this.IsSystemNameExists(hostname1))
            {
                MessageBox.Show(string.Format("\"{0}\" Host name already exists in Scenario Model.", hostname1), "Duplicate Name", MessageBoxButton.OK, MessageBoxImage.Hand);
                return false;
            }

            if (!string.IsNullOrEmpty(hostname2) && this.IsSystemNameExists(hostname2))
            {
                MessageBox.Show(string.Format("\"{0}\" Host name already exists in Scenario Model.", hostname2), "Duplicate Name", MessageBoxButton.OK, MessageBoxImage.Hand);
                return false;
            }

            return true;
        }

        /// <summary>
        /// Checks if system name exists
        /// </summary>
        /// <param name="name">system name</param>
        /// <returns>A value indicating whether system exists or not.</returns>
        public bool IsSystemNameExists(string name)
        {
            bool duplicate = false;
            // Only controller names of other systems are compared, and the current system is
            // excluded by reference, so it can keep its own names on rename. The match is exact
            // and case-sensitive.
            foreach (StorageSystem sys in scenarioModel.StorageSystems.Where(sys => !ReferenceEquals(sys, this.SelectedSystem)))
            {
                sys.Controllers.ToList().ForEach(c =>
                {
                    if (c.Name == name)
                    {
                        duplicate = true;
                    }
                });
            }

            return duplicate;
        }

        /// <summary>
        /// Get Auto Build Aggregate setting
        /// </summary>
        /// <returns>the setting about auto aggregate build</returns>
        public AutoAggregateBuildSetting GetAutoBuildAggrSetting()
        {
            // The setting is looked up per system from the workspace settings on every call, so a
            // change to it takes effect on the next check.
            return this.WorkSpaceViewMode.MySWBSetting.GetSystemAutoAggrBuildSetting(this.SelectedSystem);
        }
        #endregion

        #region Constructor

        /// <summary>
        /// Initialize StorageViewModel with all the shelf groups attached and generate summary report.
        /// </summary>
        /// <param name="system">Storage System Object.</param>
        /// <param name="workSpaceViewModel">Summary Reporter.</param>
        public StorageViewModel(StorageSystem system, SWBWorkspaceViewModel workSpaceViewModel)
        {
            // Order is significant: SelectedOptions must exist before AggregateUpdater, and
            // SelectedShelfGroups before GetSupportedPlatform, which reads its ShelfGroupViews.
            this.SelectedSystem = system;
            this.scenarioModel = workSpaceViewModel.ScenarioModel;
            this.WorkSpaceViewMode = workSpaceViewModel;
            this.summaryReporter = this.WorkSpaceViewMode.SummaryReporter;
            this.SelectedOptions = new SelectOptionsViewModel(this);
            this.AggregateUpdater = new AggregateAutoUpdater(this.SelectedSystem, this.WorkSpaceViewMode.MySWBSetting, this.SelectedOptions);
            this.SelectedShelfGroups = new ShelfSummaryViewModel(this);
            this.SelectedAggregates = new AggregateViewModel(this);
            this.SelectedPCICards = new PCICardViewModel(this.SelectedSystem);
            this.StorageSummary = new StorageSummaryViewModel(this);

            // The platform field is set directly, bypassing the setter's checks and cascade. The
            // two selection lists are then built with the current platform and release kept in
            // them.
            this.selectedPlatform = this.SelectedSystem.BoundPlatformIfKnown.PlatformModelRow;
            this.GetSupportedPlatform();
            this.GetSupportedBoundPlatformBasedOnPlatformAndDrives(this.SelectedPlatform, false);

            this.SupportedInternalDisks = BoundedShelfDriveForNewSystem.GetInternalDisks(this.SelectedSystem.BoundPlatformIfKnown);
            // An existing internal shelf is restored into the selection; Single requires exactly
            // one embedded shelf carrying a single drive model, otherwise it throws.
            var embeddedShelves = this.SelectedSystem.Shelves.Where(shelf => shelf.IsEmbedded);
            if (embeddedShelves.Count() > 0)
            {
                var shelf = embeddedShelves.Distinct().Single();
                if (shelf.Drives.Count() > 0)
                {
                    var drive = shelf.Drives.Select(d => d.PhysicalModelIfKnown).Distinct().Single();
                    BoundedShelfDrive selectedShelfDrive = new BoundedShelfDrive(drive, shelf.ShelfModelIfKnown);
                    // Contains relies on BoundedShelfDrive equality. If the existing drive is not
                    // offered for the platform, the selection stays null and the count 0 although
                    // the drives remain. Fields are set directly so no drives are rebuilt.
                    if (this.SupportedInternalDisks.Contains(selectedShelfDrive))
                    {
                        this.selectedInternalDisk = selectedShelfDrive;
                        this.numberOfInternalDisks = shelf.Drives.Count();

                        // Trigger an update manually for the Internal Drives
                        ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("SelectedInternalDisk");
                        ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("NumberOfInternalDisks");
                    }
                }
            } 

            this.AttachCommands();

            this.UpdateImage();
            this.ImageOpacity = 1;
            this.IsExpanded = true;
            this.BorderBrushColor = "#0065c7";

            ((INotifyPropertyChanged)this.SelectedOptions).PropertyChanged += this.HandleOptionChanges;
            ((INotifyPropertyChanged)this.SelectedAggregates).PropertyChanged += this.UpdateSystemSummaryView;
            ((INotifyPropertyChanged)this.SelectedShelfGroups).PropertyChanged += this.UpdateSystemSummaryView;
            // The children's PropertyChanged events are subscribed just before this call, which
            // then builds the summaries once with a null event argument that
            // UpdateSystemSummaryView does not read.
            this.UpdateSystemSummaryView(this, null);

            this.systemBuilder = new StorageSystemBuilder(this.SelectedSystem);
        }

        #endregion

        /// <summary>
        /// Gets Visabilitie if shelf drive combo box contain item or not
        /// </summary>
        public Visibility SupportInternalDisks
        {
            get
            {
                // This getter has a side effect: an empty supported list clears the selected disk
                // field and raises SelectedInternalDisk. It is re-read whenever
                // SupportedInternalDisks changes, through the attribute on that property.
                if (this.SupportedInternalDisks.Count == 0)
                {
                    this.selectedInternalDisk = null;
                    ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("SelectedInternalDisk");
                }

                return this.SupportedInternalDisks.Count > 0 ? Visibility.Visible : Visibility.Hidden;
            }
        }

        /// <summary>
        /// Update Visibility of number of internal disk
        /// </summary>
        public Visibility ShowInternalDiskNumber 
        { 
            get 
            {
                // Re-read on changes to SelectedInternalDisk and SupportedInternalDisks through
                // their attributes; the count box is hidden while no disk is selected.
                return this.SelectedInternalDisk == null ? Visibility.Hidden : Visibility.Visible;
            } 
        }

        /// <summary>
        /// Gets max number of disk for internal shelf
        /// </summary>
        public int MaxInternalDisks
        {
            get
            {
                // Gives zero for a system that is not embedded; SelectedInternalDisk uses this
                // value as the drive count, so selecting a disk there removes the internal shelf.
                return this.SelectedSystem.IsEmbedded() ? this.SelectedSystem.BoundPlatformIfKnown.PlatformModelRow.MaxEmbeddedDriveCount : 0;
            }
        }

        /// <summary>
        /// Attach Commands for the Model.
        /// </summary>
        private void AttachCommands()
        {
            // Called from the constructor, so the command properties are null until then; the
            // double-click command and EditNameCommand both end in EditNamePressed.
            this.DeleteCommand = new ComposableCommand(this.DeleteButtonPressed);
            this.EditNameCommand = new ComposableCommand(this.EditNamePressed);
            this.TextBoxDoubleClickCommand = new ComposableCommand(this.MouseDoubleClick);
            this.LostFocusCommand = new ComposableCommand(this.LostFocus);
        }
    }
}
