/*
 * Builds one slot view per controller slot of the system's platform and marks the slots that
 * already hold a card, then keeps that list in step with the platform through UpdatePCICards. Slot
 * views are numbered from 1, and that number is what matches cards to slots and finds slots to
 * remove. Choosing an adapter through SelectedPCICard puts it in the lowest-numbered free slot.
 * The constructor needs SelectedSystem's bound platform and reads cards from the first controller
 * only. Shrinking deletes cards from every controller.
 */
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Linq;
using System.Windows;
using GaldaLor.Synergy.Core.ModelSupport;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.StorageWorkBench.Model;
using GaldaLor.Synergy.Data;
using static GaldaLor.Synergy.Data.DM;
using GaldaLor.Synergy.Core.Interfaces;

namespace GaldaLor.Synergy.StorageWorkBench.ViewModel
{
    [AutoNotifyPropertyChanged]
    public class PCICardViewModel
    {
        /// <summary>
        /// Only ever written as null by the setter, so the getter always returns null.
        /// </summary>
        private SysConfigCardRow selectedPCICard;

        #region Constructor

        public PCICardViewModel(StorageSystem system)
        {
            SelectedSystem = system;

            PCICardViews = new ObservableCollection<PCICardDetailViewModel>();

            // Each pass checks slot i + 1. SingleOrDefault throws if two cards on the first
            // controller share that slot.
            var numberOfCards = GetNumberOfPCICards();
            for (var i = 0; i < numberOfCards; i++)
            {
                var card = SelectedSystem.Controllers == null
                               ? null
                               : SelectedSystem.Controllers.FirstOrDefault().Cards == null ? null :
                                 SelectedSystem.Controllers.FirstOrDefault().Cards.Where(card1 => card1.Slot == (i + 1)).SingleOrDefault();

                if (card != null)
                {
                    PCICardViews.Add(new PCICardDetailViewModel(this, i + 1)
                        {
                            IsOccupied = true,
                            CardDescription = card.Description,
                            PartNumber = card.PartNumberMask
                        });
                }
                else
                {
                    PCICardViews.Add(new PCICardDetailViewModel(this, i + 1));
                }
            }

            SupportedNetworkAdapters = StorageWorkBench.Model.FetchBoundedPCICardsForSystem.FetchBoundedNetWorkCards(SelectedSystem.BoundPlatformIfKnown);
        }
        #endregion

        #region Private methods

        /// <summary>
        /// A clustered platform gets half the model's slot count, rounded down by integer division.
        /// For example, 8 slots give 4, and 7 give 3.
        /// </summary>
        private int GetNumberOfPCICards()
        {
            var selectedPlatformModelRow = SelectedSystem.BoundPlatformIfKnown.PlatformModelRow;
            return selectedPlatformModelRow.IsClustered != "yes" ? selectedPlatformModelRow.PCISlotCount : selectedPlatformModelRow.PCISlotCount / 2;
        }

        /// <summary>
        /// First throws InvalidOperationException when every slot is occupied. That case is caught
        /// to show the warning and return null.
        /// </summary>
        private PCICardDetailViewModel AutomaticFoundFirstFitSlot()
        {
            try
            {
                return PCICardViews.Where(card => !card.IsOccupied).First();
            }
            catch (InvalidOperationException)
            {
                MessageBox.Show("No empty slot is found for the PCI card you selected!", "Can't Allocate PCI Card",
                                MessageBoxButton.OK);
                return null;
            }
        }

        #endregion

        #region interface methods, also for WPF property-binding

        /// <summary>
        /// Growing appends slots after the current highest number. For example, going from 4 to 6
        /// adds slots 5 and 6. Shrinking removes the highest slots: going from 6 to 4 deletes any
        /// card in slots 5 and 6 on every controller, then drops those views.
        /// </summary>
        public void UpdatePCICards()
        {
            var numberOfCards = GetNumberOfPCICards();
            var newSlotCount = PCICardViews.Count;
            if (numberOfCards > newSlotCount)
            {
                for (var i = 1; i <= numberOfCards - newSlotCount; i++)
                {
                    PCICardViews.Add(new PCICardDetailViewModel(this, newSlotCount + i));
                }
            }
            else if (numberOfCards < newSlotCount)
            {
                for (var i = numberOfCards + 1; i <= newSlotCount; i++)
                {
                    // Copied into a local so each lambda compares against this iteration's slot
                    // number.
                    var iCopy = i;
                    SelectedSystem.Controllers.ToList().ForEach(controller =>
                        {
                            var cardsAtParticularSlot =
                                controller.Cards.ToList().Where(card => card.Slot == iCopy);
                            if (cardsAtParticularSlot != null)
                            {
                                cardsAtParticularSlot.ToList().ForEach(c => c.Delete());
                            }
                        });

                    // Single requires exactly one view with this slot number, or it throws.
                    PCICardViews.Remove(
                        PCICardViews.ToList().Where(c => c.SlotNumber == iCopy).Single());
                }
            }
            ((IHaveOnPropertyChangedMethod)(object)this).OnPropertyChanged("PCICardViews");
        }

        public StorageSystem SelectedSystem { get; set; }

        public ObservableCollection<PCICardDetailViewModel> PCICardViews { get; set; }

        public ObservableCollection<SysConfigCardRow> SupportedNetworkAdapters { get; set; }

        public ObservableCollection<SysConfigCardRow> SupportedDiskShelfAdapters { get; set; }

        public ObservableCollection<SysConfigCardRow> SupportedOtherAdapters { get; set; }

        public SysConfigCardRow SelectedPCICard
        {
            get { return selectedPCICard; }

            // The value must be non-null whenever a free slot exists, since its part number mask
            // and description are read. If no slot is free, the card is dropped after the warning.
            set
            {
                var foundSlotForThisCard = AutomaticFoundFirstFitSlot();
                if (foundSlotForThisCard != null)
                {
                    foundSlotForThisCard.AssignPCICard(value.PartNumberMask, value.Description);
                }
                selectedPCICard = null;
            }
        }
        #endregion
    }

    public class PCICardPortSummaryViewModel
    {
        #region Constructor

        public PCICardPortSummaryViewModel()
        {
        }
        #endregion
    }
}
