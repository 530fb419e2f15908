/*
 * Works out which expansion cards each controller needs so that every disk stack has enough shelf
 * ports, and adds those cards to the model. The constructor loads the platform's on-board port
 * counts and its card slot preferences; both need a bound platform. GetPCICardRequired groups
 * stacks by connection type and subtracts each controller's share of on-board ports. It then
 * picks, from the cards that have slot data, the one with the most initiator ports. BuildCards
 * creates that many cards on every controller, in the preferred slots.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GaldaLor.Synergy.Data;
using static GaldaLor.Synergy.Data.DM;
using GaldaLor.Synergy.Model.Things;

namespace GaldaLor.Synergy.Model.Building {
    public class CardBuilder {
        private readonly StorageSystem system;
        /// <summary>
        /// Keyed by part-number mask; ToDictionary throws if the platform and OS have two slot rows
        /// with the same mask.
        /// </summary>
        private Dictionary<string, SysConfigCardSlotRow> CompatibleCardSlotPrefsMap;
        /// <summary>
        /// Indexed by a stack's Type in GetPCICardRequired, so a connection type missing from this
        /// map throws KeyNotFoundException there.
        /// </summary>
        private Dictionary<ShelfConnectionType, StorageSystemShelfPortCounter.PortCounts> ShelfPortCounter;
        private bool isMPHAEnabled;

        public CardBuilder(StorageSystem system, bool isMPHA) {
            this.system = system;
            this.isMPHAEnabled = isMPHA;
            // Both maps must be filled before GetPCICardRequired runs, which is why the
            // constructor does this.
            GetShelfPortCountsByType();
            InitializeCompatibleCardSlotPrefsMapIfNull();
        }

        public void BuildCards() {
            var cardRowWithCounts = GetPCICardRequired();
            foreach (var pair in cardRowWithCounts) {
                AddCards(pair.Key, pair.Value);
            }
        }

        public Dictionary<SysConfigCardRow, int> GetPCICardRequired() {
            var shelfTypeGroups = system.Stacks.GroupBy(s => s.Type);
            // With MPHA each stack needs two ports on a controller instead of one.
            var NumSidewallCables = isMPHAEnabled ? 2 : 1;
            var initiatorNumberByType = new Dictionary<SysConfigCardRow, int>();
            foreach (var shelfTypeGroup in shelfTypeGroups) {
                var portsNeededToCoverAllLoops = shelfTypeGroup.Count() * NumSidewallCables;
                var portsAvailableOnControllersForThisShelfType = ShelfPortCounter[shelfTypeGroup.Key].PortsOnBoard;
                //Remaining/required portCount
                var remainingLoopPortCount = portsNeededToCoverAllLoops - portsAvailableOnControllersForThisShelfType / system.Controllers.Count;
                if (remainingLoopPortCount > 0) {
                    var matchingCardRows = GetMatchingCardRows(shelfTypeGroup.Key);
                    if (matchingCardRows.Count() > 0) {
                        // Only the card type with the most initiator ports is used for each
                        // connection type.
                        var cardWithHighestInitiatorCount = matchingCardRows.OrderByDescending(c => c.GetInitiatorDetails().PortCount).First();
                        // Integer division, plus one more card when the remainder is not zero:
                        // with 4 ports needed, a 4-port card gives 1 card.
                        var cardCountsRequired = remainingLoopPortCount / cardWithHighestInitiatorCount.GetInitiatorDetails().PortCount;
                        if (remainingLoopPortCount % cardWithHighestInitiatorCount.GetInitiatorDetails().PortCount > 0)
                            cardCountsRequired++;
                        initiatorNumberByType.Add(cardWithHighestInitiatorCount, cardCountsRequired);
                    }
                }
            }
            return initiatorNumberByType;
        }

        private void GetShelfPortCountsByType() {
            var shelfPortCounter = new StorageSystemShelfPortCounter(system.BoundPlatformIfKnown);
            ShelfPortCounter = shelfPortCounter.PortCountsByType;
        }

        private void AddCards(SysConfigCardRow cardRow, int numberOfCardRowsToAdd) {
            // The card came from GetMatchingCardRows, which only yields masks present in this map,
            // and the keys are unique, so exactly one entry matches.
            var compatibleCardSlotPref = CompatibleCardSlotPrefsMap.Where(row => row.Value.PartNumberMask == cardRow.PartNumberMask).Single();
            // The nth card goes in the nth listed slot; Convert.ToInt32 throws if an entry is not
            // a number.
            var slots = compatibleCardSlotPref.Value.OrderedSlotPreferences.Split(",".ToCharArray());
            for (int count = 1; count <= numberOfCardRowsToAdd; count++) {
                // Counts past the end of the slot list add nothing: with slots "1,2" and 3 cards,
                // each controller gets cards in slots 1 and 2 only.
                if (count -1 < slots.Length) {
                    system.Controllers.ToList().ForEach(controller => CreateNewCardRow(controller, cardRow, Convert.ToInt32(slots[count -1])));
                }
            }
        }

        private Card CreateNewCardRow(Controller controller, SysConfigCardRow cardRow, int slot) {
            // The returned card is not used by AddCards; the card's Controller and StorageSystem
            // are set in the initializer.
            return new Card() { Description = cardRow.Description, PartNumberMask = cardRow.PartNumberMask, Slot = slot, StorageSystem = system, Controller = controller };
        }

        private void InitializeCompatibleCardSlotPrefsMapIfNull() {
            if (CompatibleCardSlotPrefsMap == null) {
                // Filters slot rows by the bound platform's model and OS, so this throws if
                // BoundPlatformIfKnown is null.
                CompatibleCardSlotPrefsMap = LazyDataManagerLoader.DataManager.SysConfigCardSlot.Rows.Cast<SysConfigCardSlotRow>().Where(csp => csp.PlatformModelId == system.BoundPlatformIfKnown.PlatformModelId && csp.OSId == system.BoundPlatformIfKnown.OSId).ToDictionary(csp => csp.PartNumberMask, csp => csp);
            }
        }

        private IEnumerable<SysConfigCardRow> GetMatchingCardRows(ShelfConnectionType connectionType) {
            // The query is deferred, so Count() and OrderByDescending in GetPCICardRequired each
            // run it again over the card table.
            return (from cardRow in LazyDataManagerLoader.DataManager.SysConfigCard.Rows.Cast<SysConfigCardRow>()
                    where CompatibleCardSlotPrefsMap.ContainsKey(cardRow.PartNumberMask)
                    where cardRow.GetInitiatorDetails() != null && cardRow.GetInitiatorDetails().ShelfConnectionType.Equals(connectionType)
                    select cardRow);
        }
    }
}
