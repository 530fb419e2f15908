/*
 * Base of every section parser: holds the shared AsupParser (model, sending controller, messenger)
 * and feeds the section's text to NextLineHandler one line at a time, then a null line to say the
 * section has ended. A handler may swap NextLineHandler; the next line goes to the new one.
 */
using System;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;
using GaldaLor.Synergy.Model.Portability;

namespace GaldaLor.Synergy.Asup.Parsing
{
    public abstract class ParsesAsupSections
    {
        private readonly string content;

        protected ParsesAsupSections(AsupParser parser, string content)
        {
            Parser = parser;
            this.content = content;
        }

        protected AsupParser Parser { get; private set; }

        protected PortableModel PortableModel
        {
            get { return Parser.Model; }
        }

        protected PortableModel.ControllerRow SendingController
        {
            get { return Parser.SendingController; }
        }

        protected AsupParsingMessenger Messenger
        {
            get { return Parser.Messenger; }
        }

        protected LineHandler NextLineHandler { get; set; }

        public void Parse()
        {
            using (var reader = new StringReader(content))
            {
                string line;
                while ((line = reader.ReadLine()) != null)
                {
                    NextLineHandler(line);
                }
            }
            NextLineHandler(null);
        }

        /// <summary>
        /// True for a name the parser set aside as a traditional volume or aggregate: sections
        /// read after VOL-STATUS and AGGR-STATUS make no rows for it.
        /// </summary>
        protected bool IsTraditional(string name)
        {
            return Parser.TraditionalVolumesList.ContainsKey(name) || Parser.TraditionalAggregatesList.ContainsKey(name);
        }

        protected PortableModel.VolumeRow FindVolume(string name)
        {
            return SendingController.GetVolumeRows().FirstOrDefault(volume => volume.Name == name);
        }

        protected PortableModel.AggregateRow FindAggregate(string name)
        {
            return PortableModel.Aggregate.FindAggregateOwnedByController(name, SendingController.ControllerId);
        }

        /// <summary>
        /// Puts the shelf with this serial (from SYSCONFIG-M) on the channel as the sending
        /// controller sees it, numbers it, and puts on it the drives that this controller sees on
        /// that channel with that shelf number (from SYSCONFIG-D). An unknown serial changes nothing.
        /// </summary>
        protected void PlaceShelf(string serial, string channel, int shelfNumber)
        {
            var system = SendingController.StorageSystemRow;
            var shelf = system.GetShelfRows().FirstOrDefault(s => s.ImportedSerialNumber == serial);
            if (shelf == null) return;

            shelf.RegisterChannelForController(SendingController, channel);
            shelf.Number = shelfNumber;
            foreach (var drive in system.GetDiskDriveRows())
            {
                if (!drive.IsImportedShelfNumberNull() && drive.ImportedShelfNumber == shelfNumber &&
                    drive.GetDevicesForController(SendingController).Any(device => device.StartsWith(channel + ".")))
                {
                    drive.ShelfRow = shelf;
                }
            }
        }

        /// <summary>
        /// The volume's space figures, made empty on first use.
        /// </summary>
        protected static ConsumptionInformation ConsumptionOf(PortableModel.VolumeRow volume)
        {
            return volume.VolumeConsumptionInformation ?? (volume.VolumeConsumptionInformation = new ConsumptionInformation());
        }

        protected static ConsumptionInformation ConsumptionOf(PortableModel.AggregateRow aggregate)
        {
            return aggregate.AggregateConsumptionInformation ?? (aggregate.AggregateConsumptionInformation = new ConsumptionInformation());
        }

        /// <summary>
        /// Adds one row of df output (kilobytes) to the figures: a snapshot row gives the snapshot
        /// reserve and what snapshots use, another row the data used and the space available; both
        /// add to the totals.
        /// </summary>
        protected static void AddDfRow(ConsumptionInformation consumption, Match row, bool snapshot)
        {
            long size = Convert.ToInt64(row.Groups["size"].Value);
            long used = Convert.ToInt64(row.Groups["used"].Value);
            long avail = Convert.ToInt64(row.Groups["avail"].Value);
            consumption.TotalSizeIncludingSnapshotReserve += size;
            consumption.TotalAvailableIncludingSnapshotReserve += avail;
            if (snapshot)
            {
                consumption.SizeOfSnapshotReserve = size;
                consumption.UsedBySnapshots = used;
            }
            else
            {
                consumption.UsedByData = used;
                consumption.AvailableForAdditionalData = avail;
            }
        }
    }
}
