/*
 * Carries the totals shown in a report for one system or a whole model. These are drive counts,
 * marketing and usable capacity, controller and shelf counts, and two status names stored as enum
 * names. Summaries combine through the + operator.
 */
using System;
using GaldaLor.Synergy.CommonMath;

namespace GaldaLor.Synergy.StorageWorkBench.Model
{
    public class ReportSummary
    {
        /// <summary>
        /// A summary that is never computed still reads as zero counts, with the names of
        /// DiskStatus.Sufficient and DiskSpareStatus.Balanced as its statuses.
        /// </summary>
        public ReportSummary()
        {
            // The drive count summary starts as a real zeroed object, so the + operator can add it
            // without a null check.
            this.DriveCountSummary = new CommonMath.DriveCountSummary(0,0);
            this.MarketingCapacity_TB = 0;
            this.UsableSize_TiB = 0;
            this.NumberofContollers = 0;
            this.NumberofShelves = 0;

            this.DiskAssignmentStatus = Enum.GetName(typeof(DiskStatus), DiskStatus.Sufficient);
            this.SpareDiskStatus = Enum.GetName(typeof(DiskSpareStatus), DiskSpareStatus.Balanced);
        }

        /// <summary>
        /// Gets or sets the count of each type of the drive used in the configuration.
        /// Disks, SSDs, Flashpools, SAS, NL_SAS, Misc are the drive types
        /// </summary>
        public DriveCountSummary DriveCountSummary { get;  set; }

        /// <summary>
        /// Gets or sets the number of controllers present in the configuration
        /// </summary>
        public int NumberofContollers { get; set; } 

        /// <summary>
        /// Gets or sets the count of shelves present in the configuration
        /// </summary>
        public int NumberofShelves { get; set; }

        /// <summary>
        /// Gets or sets the Marketting Capacity of the storage system(in TB)
        /// </summary>
        public decimal MarketingCapacity_TB { get; set; }

        /// <summary>
        /// Gets or sets the Estimated usable size of the storage system(in TiB)
        /// </summary>
        public decimal UsableSize_TiB { get; set; }

        /// <summary>
        /// Gets or sets the disk assignment status
        /// </summary>
        public string DiskAssignmentStatus { get; set; }

        /// <summary>
        /// Gets or sets the disk sufficiency status
        /// </summary>
        public string SpareDiskStatus { get; set; }

        /// <summary>
        /// Builds a new summary with each numeric field summed and DriveCountSummary combined
        /// through its own + operator. The status strings of both operands are dropped: the result
        /// carries the constructor defaults, so callers must set the statuses after adding.
        /// </summary>
        public static ReportSummary operator +(ReportSummary a, ReportSummary b)
        {
            return new ReportSummary()
            {
                MarketingCapacity_TB = a.MarketingCapacity_TB + b.MarketingCapacity_TB,
                UsableSize_TiB = a.UsableSize_TiB + b.UsableSize_TiB,
                DriveCountSummary = a.DriveCountSummary + b.DriveCountSummary,
                NumberofContollers = a.NumberofContollers + b.NumberofContollers,
                NumberofShelves = a.NumberofShelves + b.NumberofShelves
            };
        }
    }
}
