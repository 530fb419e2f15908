/*
 * One PCI slot of a storage system in the workbench's card list: its number (from 1), whether a
 * card sits in it, and that card's description and part number. Assigning a card puts it into
 * this slot of every controller of the system, which is where PCICardViewModel reads cards from
 * and deletes them.
 */
using System.Linq;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Model.Things;

namespace GaldaLor.Synergy.StorageWorkBench.ViewModel
{
    [AutoNotifyPropertyChanged]
    public class PCICardDetailViewModel
    {
        private PCICardViewModel myPCICardViewModel;

        public PCICardDetailViewModel(PCICardViewModel pciCardViewModel, int slotNumber)
        {
            myPCICardViewModel = pciCardViewModel;
            SlotNumber = slotNumber;
        }

        public int SlotNumber { get; private set; }

        public bool IsOccupied { get; set; }

        public string CardDescription { get; set; }

        public string PartNumber { get; set; }

        public void AssignPCICard(string partNumberMask, string description)
        {
            var system = myPCICardViewModel.SelectedSystem;
            system.Controllers.ToList().ForEach(controller => new Card
            {
                StorageSystem = system,
                Controller = controller,
                Slot = SlotNumber,
                PartNumberMask = partNumberMask,
                Description = description
            });
            IsOccupied = true;
            CardDescription = description;
            PartNumber = partNumberMask;
        }
    }
}
