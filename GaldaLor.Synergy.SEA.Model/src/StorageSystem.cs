/*
 * Holds one storage system's identity fields, generation date, volumes, aggregates and licences.
 * The constructor creates these as empty observable collections and builds a disk detail table
 * keyed by capacity label. Each instance gets its own dictionary and its own DiskDetail objects,
 * so changing one system's entries leaves other systems untouched. The collection properties have
 * public setters, so callers can replace any of them after construction.
 */
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;

namespace GaldaLor.Synergy.SEA.Model
{
    public class StorageSystem
    {
        public StorageSystem()
        {
            this.Licenses = new ObservableCollection<License>();
            this.Aggregates = new ObservableCollection<Aggregate>();
            this.Volumes = new ObservableCollection<Volume>();
            // Runs in the constructor, so DiskDetails is filled before any caller can read it.
            CreateDiskDetailsDictionary();
        }

        public string HostName { get; set; }
        public string SerialNumber { get; set; }
        public string SystemId { get; set; }
        public string Version { get; set; }
        public string Model { get; set; }
        public DateTime GenerationDate { get; set; }

        public ObservableCollection<Volume> Volumes { get; set; }
        public ObservableCollection<Aggregate> Aggregates { get; set; }
        public ObservableCollection<License> Licenses { get; set; }
        public Dictionary<string,DiskDetail> DiskDetails { get; set; }

        /// <summary>
        /// Every entry starts with Data, Parity, Spare and SpareBestPractice at zero. Raw matches
        /// the number in the key, and RightSize is a smaller fractional figure. Keys must stay
        /// unique, because Dictionary.Add throws ArgumentException on a repeat and would make the
        /// constructor fail.
        /// </summary>
        void CreateDiskDetailsDictionary()
        {
            DiskDetails = new Dictionary<string,DiskDetail>();
            // FC entries run from "36GB" to "600GB".
            DiskDetails.Add("36GB", new DiskDetail { Type = "FC", Data = 0, Parity = 0, Spare = 0, RightSize = 33.691, Raw = 36, SpareBestPractice = 0 });
            DiskDetails.Add("72GB", new DiskDetail { Type = "FC", Data = 0, Parity = 0, Spare = 0, RightSize = 66.406, Raw = 72, SpareBestPractice = 0 });
            DiskDetails.Add("144GB", new DiskDetail { Type = "FC", Data = 0, Parity = 0, Spare = 0, RightSize = 132.813, Raw = 144, SpareBestPractice = 0 });
            DiskDetails.Add("300GB", new DiskDetail { Type = "FC", Data = 0, Parity = 0, Spare = 0, RightSize = 265.625, Raw = 300, SpareBestPractice = 0 });
            DiskDetails.Add("450GB", new DiskDetail { Type = "FC", Data = 0, Parity = 0, Spare = 0, RightSize = 408.203, Raw = 450, SpareBestPractice = 0 });
            DiskDetails.Add("600GB", new DiskDetail { Type = "FC", Data = 0, Parity = 0, Spare = 0, RightSize = 546.875, Raw = 600, SpareBestPractice = 0 });
            // SATA entries follow, from "250GB" to "2000GB". Keys are plain strings, so a lookup
            // must match the label exactly, as in "1000GB" and not "1TB".
            DiskDetails.Add("250GB", new DiskDetail { Type = "SATA", Data = 0, Parity = 0, Spare = 0, RightSize = 206.424, Raw = 250, SpareBestPractice = 0 });
            DiskDetails.Add("320GB", new DiskDetail { Type = "SATA", Data = 0, Parity = 0, Spare = 0, RightSize = 267.579, Raw = 320, SpareBestPractice = 0 });
            DiskDetails.Add("500GB", new DiskDetail { Type = "SATA", Data = 0, Parity = 0, Spare = 0, RightSize = 413.194, Raw = 500, SpareBestPractice = 0 });
            DiskDetails.Add("750GB", new DiskDetail { Type = "SATA", Data = 0, Parity = 0, Spare = 0, RightSize = 620.66, Raw = 750, SpareBestPractice = 0 });
            DiskDetails.Add("1000GB", new DiskDetail { Type = "SATA", Data = 0, Parity = 0, Spare = 0, RightSize = 827.691, Raw = 1000, SpareBestPractice = 0 });
            DiskDetails.Add("2000GB", new DiskDetail { Type = "SATA", Data = 0, Parity = 0, Spare = 0, RightSize = 1655.729, Raw = 2000, SpareBestPractice = 0 });
        }


    }
}
