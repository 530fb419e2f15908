/*
 * Holds a scenario-owned card's storage system, description, controller, part number mask and slot
 * as properties that raise change notifications; Delete drops the controller link before the base
 * deletion runs.
 */
using System;
using GaldaLor.Synergy.Core.Aspects;

namespace GaldaLor.Synergy.Model.Things
{
    [Serializable]
    public class Card : BelongsToScenario
    {
        public Card()
        {
            PartNumberMask = string.Empty;
            // Slot stays -1 until one is assigned.
            Slot = -1;
        }

        [AutoNotifyPropertyChanged]
        public StorageSystem StorageSystem { get; set; }

        [AutoNotifyPropertyChanged]
        public string Description { get; set; }

        [AutoNotifyPropertyChanged]
        public Controller Controller { get; set; }

        [AutoNotifyPropertyChanged]
        public string PartNumberMask { get; set; }

        [AutoNotifyPropertyChanged]
        public int Slot { get; set; }
        
        public override void Delete()
        {
            Controller = null;
            base.Delete();
        }
    }
}
