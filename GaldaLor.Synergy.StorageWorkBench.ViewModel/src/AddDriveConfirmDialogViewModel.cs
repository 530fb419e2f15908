/*
 * Lets the user pick a shelf for drives being added to an aggregate. The constructor lists only
 * those shelves, compatible with the system's bound platform, that support a drive whose capacity
 * summary equals the aggregate view model's selected drive, and then preselects one. Both commands
 * hand the choice back by writing AddDriveWithSuchShelfIfNeeded on the shared
 * AddAggregateViewModel. Only confirming also broadcasts a refresh.
 */
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel.DataAnnotations;
using System.Linq;
using GaldaLor.Synergy.Core.ModelSupport;

using static GaldaLor.Synergy.Data.DM;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Core.ViewModelSupport;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.Core.Interfaces;
using GaldaLor.Synergy.StorageWorkBench.Util;

using GaldaLor.Synergy.StorageWorkBench.Model;

namespace GaldaLor.Synergy.StorageWorkBench.ViewModel
{
    [AutoNotifyPropertyChanged]
    public class AddDriveConfirmDialogViewModel
    {
        /// <summary>
        /// Owning view model; the commands store their result in it rather than returning anything.
        /// </summary>
        private AddAggregateViewModel addAggregateViewModel;
        public ComposableCommand AddDrive { get; private set; }
        public ComposableCommand CanCelButtonCommand { get; private set; }
        public ObservableCollection<ShelfRow> ShelfSelections { get; private set; }
        public ShelfRow SelectedShelf { get; set; }

        public AddDriveConfirmDialogViewModel(AddAggregateViewModel addAggregateViewModel)
        {
            this.addAggregateViewModel = addAggregateViewModel;
            this.ShelfSelections = new ObservableCollection<ShelfRow>();
            var compatibleShelfDrives = BoundedShelfDriveForNewSystem.GetCompatibleDrivesSupportedByShelf(addAggregateViewModel.System.BoundPlatformIfKnown);
            if (compatibleShelfDrives != null)
                foreach(var shelf in compatibleShelfDrives.Keys)
                {
                    IEnumerable<BoundedShelfDrive> shelfDrives = compatibleShelfDrives[shelf];
                    // A shelf qualifies when at least one of its drives matches. For example, a
                    // shelf offering two drive types is kept when either capacity summary equals
                    // the selected drive.
                    BoundedShelfDrive matchCapacitySummary = shelfDrives.Where(sd => sd.GetDriveCapacitySummary().Equals(addAggregateViewModel.SelectedDrive)).FirstOrDefault();
                    if (matchCapacitySummary != null)
                        this.ShelfSelections.Add(shelf);
                }

            if (this.ShelfSelections.Count > 0)
            {
                // When AllDrives is null, no shelf is preselected and SelectedShelf stays null.
                if(addAggregateViewModel.System.AllDrives != null)
                {
                    // Prefers the shelf model of an existing drive with the same capacity summary,
                    // and falls back to the first listed shelf when no such drive exists.
                    Drive drive = addAggregateViewModel.System.AllDrives.Where(d => d.CapacitySummary.Equals(addAggregateViewModel.SelectedDrive)).FirstOrDefault();
                    if (drive != null)
                        this.SelectedShelf = drive.Shelf.ShelfModelIfKnown;
                    else
                        this.SelectedShelf = this.ShelfSelections.First();
                }
            }
            this.AddDrive = new ComposableCommand(new Action(this.AddDriveButtonPressed));
            this.CanCelButtonCommand = new ComposableCommand(new Action(CanCelButtonPressed));
        }

        private void AddDriveButtonPressed()
        {
            this.addAggregateViewModel.AddDriveWithSuchShelfIfNeeded = this.SelectedShelf;
            Mediator.Instance.NotifyColleagues(ViewModelMessages.RefreshViewModel, this);
        }

        private void CanCelButtonPressed()
        {
            // Clearing the choice to null without broadcasting a refresh leaves the aggregate view
            // model with no shelf choice.
            this.addAggregateViewModel.AddDriveWithSuchShelfIfNeeded = null;
        }
    }
}
