/*
 * Describes a controller port that links to a disk shelf, and counts shelf ports per connection
 * type for a platform bound to an OS. The counter's constructor builds two dictionaries, one for
 * expansion-card ports and one for onboard ports, and pairs them by type into PortCounts values.
 * Card counts come from the DataSet that owns the bound row: slot preferences for the same
 * platform model and OS pick the compatible cards. Cards without initiator details are dropped.
 * Onboard counts come only from the FC and SAS columns of the platform model row.
 */
using System;
using System.Linq;
using System.Xml.Serialization;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Data;
using GaldaLor.Synergy.Core;
using System.Runtime.Serialization;
using System.Collections.Generic;

namespace GaldaLor.Synergy.Model.Things
{
    /// <summary>
    /// Port on a controller in a storage frame or enclosure that connects to a shelf
    /// </summary>
    [Serializable]
    [AutoNotifyPropertyChanged]
    public class ShelfConnectionPort : BelongsToScenario
    {
        public ShelfConnectionType ConnectionType { get; set; }
        public Controller Controller { get; set; }
        public Shelf ConnectedShelf { get; set; }

        [OnDeserializing]
        public void OnDeserializing(StreamingContext streamingContext)
        {
        }
    }

    public class StorageSystemShelfPortCounter
    {
        #region Public Properties
        /// <summary>
        /// Has one entry for every ShelfConnectionType value and is filled once, in the
        /// constructor.
        /// </summary>
        public Dictionary<ShelfConnectionType, PortCounts> PortCountsByType { get; private set; }
        #endregion

        #region Constructor

        public StorageSystemShelfPortCounter(DM.BoundPlatformOSRow boundPlatform)
        {
            var portsInCards = CountPortsInCards(boundPlatform);
            var portsOnBoard = CountOnBoardPorts(boundPlatform);

            PortCountsByType = GetValidPortTypes()
                .ToDictionary(portType => portType, portType =>
                {
                    // These lookups cannot miss, because both helper dictionaries get a key for
                    // every enum value that GetValidPortTypes returns.
                    var portsInCardsOfType = portsInCards[portType];
                    var portsOnBoardOfType = portsOnBoard[portType];
                    return new PortCounts(portsOnBoardOfType, portsInCardsOfType);
                });
        }
        #endregion

        #region Private methods

        private static Dictionary<ShelfConnectionType, int> CountPortsInCards(DM.BoundPlatformOSRow boundPlatform)
        {
            Dictionary<ShelfConnectionType, int> portsInCards = new Dictionary<ShelfConnectionType, int>();

            DM synergyDataSet = (DM)boundPlatform.Table.DataSet;
            // ToDictionary throws ArgumentException if two slot-preference rows for this platform
            // and OS share a PartNumberMask.
            var compatibleCardSlotPrefsMap = synergyDataSet.SysConfigCardSlot.Rows.Cast<DM.SysConfigCardSlotRow>()
                .Where(csp => csp.PlatformModelId == boundPlatform.PlatformModelId && csp.OSId == boundPlatform.OSId)
                .ToDictionary(csp => csp.PartNumberMask, csp => csp);

            // The query is deferred, so it runs again, and calls GetInitiatorDetails again, on
            // each pass of the loop below.
            var annotatedCards = synergyDataSet.SysConfigCard.Rows.Cast<DM.SysConfigCardRow>()
                .Where(cardRow => compatibleCardSlotPrefsMap.ContainsKey(cardRow.PartNumberMask))

                // ignore cards without Initiator details
                .Select(cardRow => new
                {
                    Card = cardRow,
                    InitiatorDetails = cardRow.GetInitiatorDetails(),
                    SlotPrefs = compatibleCardSlotPrefsMap[cardRow.PartNumberMask]
                })
                .Where(annotatedCard => annotatedCard.InitiatorDetails != null)

                // order by total maximum possible ports
                .OrderByDescending(annotatedCard => annotatedCard.InitiatorDetails.PortCount *
                    annotatedCard.SlotPrefs.MaxCount);

            foreach (var connectionType in GetValidPortTypes())
            {
                // Because of the descending order, the first match is the card of this type with
                // the largest PortCount times MaxCount.
                var cardBestAvailable = annotatedCards
                                    .FirstOrDefault(annotatedCard => annotatedCard.InitiatorDetails.ShelfConnectionType.Equals(connectionType));
                if (cardBestAvailable != null)
                {
                    // For example, a card with 4 ports, MaxCount 2 and 2 controllers gives 4 × 2 ×
                    // 2 = 16 ports.
                    portsInCards[connectionType] = cardBestAvailable.InitiatorDetails.PortCount * 
                        cardBestAvailable.SlotPrefs.MaxCount *
                        boundPlatform.PlatformModelRow.GetControllerCount();
                }
                else
                {
                    portsInCards[connectionType] = 0;
                }
            }
            return portsInCards;
        }

        private static Dictionary<ShelfConnectionType, int> CountOnBoardPorts(DM.BoundPlatformOSRow boundPlatform)
        {
            // Every type starts at zero, so types other than FC and SAS report no onboard ports.
            var counts = GetValidPortTypes().ToDictionary(portType => portType, _ => 0) ;
            counts[ShelfConnectionType.FC] = GetFCPortCountWithDefault(boundPlatform.PlatformModelRow);
            counts[ShelfConnectionType.SAS] = GetSASPortCountWithDefault(boundPlatform.PlatformModelRow);
            return counts;
        }

        private static int GetFCPortCountWithDefault(DM.PlatformModelRow platformModelRow)
        {
            // A null column counts as zero ports.
            return platformModelRow.IsFCPortCountNull() ? 0 : platformModelRow.FCPortCount;
        }

        private static int GetSASPortCountWithDefault(DM.PlatformModelRow platformModelRow)
        {
            return platformModelRow.IsSASPortCountNull() ? 0 : platformModelRow.SASPortCount;
        }

        private static IEnumerable<ShelfConnectionType> GetValidPortTypes()
        {
            // Every declared enum value counts as valid, so adding a value to ShelfConnectionType
            // adds a key to every count dictionary.
            return Enum.GetValues(typeof(ShelfConnectionType)).Cast<ShelfConnectionType>();
        }
        #endregion

        #region PortCounts
        public class PortCounts
        {
            public PortCounts(int portsOnBoard, int maxPortsInCards)
            {
                PortsOnBoard = portsOnBoard;
                MaxPortsInCards = maxPortsInCards;
            }

            public int PortsOnBoard { get; private set; }
            public int MaxPortsInCards { get; private set; }
            /// <summary>
            /// For example, 4 onboard ports plus 16 in cards gives 20.
            /// </summary>
            public int MaxPortsTotal { get { return PortsOnBoard + MaxPortsInCards; } }

            public override string ToString()
            {
                return string.Format("onBoard={0}, maxInCards={1}, max={2}", PortsOnBoard, MaxPortsInCards, MaxPortsTotal);
            }

            public override bool Equals(object obj)
            {
                var that = obj as PortCounts;
                if (that == null) return false;

                // MaxPortsTotal is derived from these two fields, so comparing them is enough.
                return this.PortsOnBoard == that.PortsOnBoard 
                    && this.MaxPortsInCards == that.MaxPortsInCards;
            }

            public override int GetHashCode()
            {
                // The shift binds tighter than the XOR. For example, 4 onboard and 16 in cards
                // gives (4 << 3) ^ 16 = 32 ^ 16 = 48.
                return this.PortsOnBoard.GetHashCode() << 3 ^ this.MaxPortsInCards.GetHashCode();
            }
        }
        #endregion
    }
}
