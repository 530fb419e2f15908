/*
 * Models a mail server use case sized by user count and per-user mailbox quota, plus a yearly
 * growth percentage. Its grid labels are written directly in English rather than as resource keys.
 * Both constructors call ConformProvisioningOptions after the base constructor, replacing the
 * inherited workload provisioning values: clones off, 14 daily snapshots kept and no weekly
 * snapshots. For each year it yields two workloads, one for data and one for logs, both built from
 * this use case and the year number.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using GaldaLor.Synergy.EfficiencyPlugin.Logic.Localization;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
    /// <summary>
    /// Exchange, an email server as a use case specialization.
    /// </summary>
    [Serializable]
    public class ExchangeUseCase : AbstractUseCase
    {
        /// <summary>
        /// Defaults for a new use case: 1000 users with a 256 MiB quota each.
        /// </summary>
        private int userCount = 1000;
        private int mailQuota_MiB = 256;

        private decimal crudeGrowthPerYear_Percent = 20M;

        /// <summary>
        /// Default constructor: creates an instance with some default values.
        /// </summary>
        public ExchangeUseCase()
        {
            // Runs after the AbstractUseCase constructor, so these settings replace whatever that
            // constructor put into WorkloadProvisioningOptions.
            ConformProvisioningOptions();
        }

        /// <summary>
        /// Constructor with name.
        /// </summary>
        /// <param name="name">The name of the use case.</param>
        public ExchangeUseCase(string name)
            : base(name)
        {
            ConformProvisioningOptions();
        }

        /// <summary>
        /// The number of email users.
        /// </summary>
        [ReadOnly(false)]
        [Category(" Exchange Use Case")]
        [Browsable(true)]
        [Description("The number of users")]
        [DesignOnly(false)]
        [Bindable(true)]
        [DisplayName("Number of users")]
        public int UserCount
        {
            // The leading space in the category name sorts this group ahead of categories that
            // start with a letter when the grid orders them by name.
            get { return userCount; }
            set
            {
                // No CustomRange attribute applies here, so any int is stored as given.
                userCount = value;
                OnPropertyChanged("UserCount");
            }
        }

        /// <summary>
        /// Each user's mailbox quota.
        /// </summary>
        [Description("Each user's mailbox quota")]
        [Browsable(true)]
        [DesignOnly(false)]
        [DisplayName("Mailbox quota")]
        [Category(" Exchange Use Case")]
        [ReadOnly(false)]
        [Bindable(true)]
        public int MailQuota_MiB
        {
            get { return mailQuota_MiB; }
            set
            {
                mailQuota_MiB = value;
                OnPropertyChanged("MailQuota_MiB");
            }
        }

        /// <summary>
        /// The crude growth per year (percent).
        /// </summary>
        [DisplayName("Crude growth per year (Percent)")]
        [DesignOnly(false)]
        [Browsable(true)]
        [ReadOnly(false)]
        [Bindable(true)]
        [CustomRange("0", "100")]
        [Description("Specifies the crude growth per year (range 0 to 100)")]
        [Category(" Generic Use Case")]
        public decimal CrudeGrowthPerYear_Percent
        {
            // Defaults to 20 percent. The grid shows it under the category " Generic Use Case"
            // rather than next to the user settings.
            get { return crudeGrowthPerYear_Percent; }
            set
            {
                crudeGrowthPerYear_Percent = value;
                OnPropertyChanged("CrudeGrowthPerYear_Percent");
            }
        }

        /// <summary>
        /// The default name (if user creates use case without name).
        /// </summary>
        [Bindable(true)]
        [Browsable(false)]
        public override string DefaultName { get { return "Exchange 2007"; } }

        /// <summary>
        /// Forcing some provisioning options to work with Exchange.
        /// </summary>
        public void ConformProvisioningOptions()
        {
            // It only assigns constants, so calling it again simply restores these three values
            // after they have been edited.
            WorkloadProvisioningOptions.GaldaLor_ClonesEnabled = false;
            WorkloadProvisioningOptions.GaldaLor_SnapshotRetentionCountForDailySnapshots = 14;
            WorkloadProvisioningOptions.GaldaLor_SnapshotRetentionCountForWeeklySnapshots = 0;
        }

        /// <summary>
        /// Yields the atomic workloads associated with this use case that would be in place for the year number specified.
        /// </summary>
        /// <param name="yearsSincePurchase">The number of years (from zero) that have elapsed since the point in time when the workloads are purchased.</param>
        /// <returns>The atomic workloads.</returns>
        public sealed override IEnumerable<IAtomicWorkload> YieldAtomicWorkloadsForYear(int yearsSincePurchase)
        {
            // Sealed, so subclasses cannot change the pair. Enumeration is lazy, and each pass
            // constructs two new workload objects, data first and then log.
            yield return new ExchangeDataAtomicWorkload(this, yearsSincePurchase);
            yield return new ExchangeLogAtomicWorkload(this, yearsSincePurchase);
        }
    }
}
