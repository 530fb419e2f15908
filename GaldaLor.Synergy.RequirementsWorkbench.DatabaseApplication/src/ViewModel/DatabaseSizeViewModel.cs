/*
 * Keeps a database's sizing inputs as strings in a shared OptionDictionary and exposes them as
 * typed bool and int properties for binding. The constructor stores the dictionary and the parent
 * view model, then writes defaults for some missing keys. Every setter writes the value's string
 * form under a fixed key and then calls the parent's CheckIfValueChangedInDictionary. Every getter
 * parses the stored string, or returns a fallback when the key is absent. The three workload
 * booleans share one key, so at most one of them reads true at a time.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Core.Interfaces;
using GaldaLor.Synergy.Model.Things;

namespace GaldaLor.Synergy.RequirementsWorkbench.DatabaseApplication.ViewModel
{
    [AutoNotifyPropertyChanged]
    public class DatabaseSizeViewModel
    {
        #region Private Variables
        /// <summary>
        /// Renaming a key leaves any value already stored under the old name unread, and the
        /// matching getter then returns its fallback.
        /// </summary>
        private const string WorkloadTypeKey = "WorkloadType";
        private const string RACKey = "RAC";
        private const string DatabaseSizeInGBKey = "DatabaseSizeInGB";
        private const string SnapshotsKeptOnlineKey = "SnapshotsKeptOnline";
        private const string TransactionLogSizeInMBKey = "TransactionLogSizeInMB";
        private const string ChangeRatePerSnapshotKey = "ChangeRatePerSnapshot";
        private const string ArchiveLogsKeptOnlineKey = "ArchiveLogsKeptOnline";
        private const string ArchiveLogDestinationsKey = "ArchiveLogDestinations";
        private const string ExtraSpaceInGBKey = "ExtraSpaceInGB";

        /// <summary>
        /// Every setter calls into this without a null check, so a null passed to the constructor
        /// fails only at the first property write, not at construction.
        /// </summary>
        private DatabaseViewModel databaseViewModel;
        /// <summary>
        /// Holds every value as a string and is used directly rather than copied, so a change made
        /// to it elsewhere shows up on the next get.
        /// </summary>
        private OptionDictionary applicationInformation;
        #endregion Private Variables
        #region Constructor
        #region Overloaded Constructor
        /// <summary>
        /// Overloaded Constructor: DatabaseSizeViewModel class.
        /// Reads and writes the database sizing values within the application OptionDictionary
        /// and fills in default values for the keys that are missing.
        /// </summary>
        /// <param name="applicationInformation">pass in OptionDictionary, which is the application option,
        /// which contains the class Object of the ApplicationInformation dictionary.</param>
        /// <param name="databaseViewModel">the parent view model that is told about every change.</param>
        public DatabaseSizeViewModel(OptionDictionary applicationInformation, DatabaseViewModel databaseViewModel)
        {
            this.databaseViewModel = databaseViewModel;
            this.applicationInformation = applicationInformation;
            // Must run before the first read for the defaults to apply: DatabaseSizeInGB then
            // reads 1 instead of its getter's fallback of 0.
            SetDefaultValues();
        }
        #endregion Overloaded Constructor
        #endregion Constructor

        /// <summary>
        /// The member names are what gets stored, since setters write ToString() of a member, e.g.
        /// "DSS", and GetWorkLoadType compares against that text; the Description attributes are
        /// not read here.
        /// </summary>
        public enum WorkloadType
        {
            [Description("OLTP")] OLTP,
            [Description("DSS")] DSS,
            [Description("Mix")] Mix

        };
        #region Application Information Properties
        /// <summary>
        /// Together with DSSWorkloadType and MixWorkloadType this works as a radio group over
        /// WorkloadTypeKey: each getter is true only when the stored text equals its own member
        /// name.
        /// </summary>
        public bool OLTPWorkloadType
        {
            get { return GetWorkLoadType(WorkloadType.OLTP); }
            set 
            {
                // Only true writes the key; assigning false leaves it unchanged, so the choice can
                // never become none and stays on the last member set to true.
                if (value)
                {
                    applicationInformation[WorkloadTypeKey] = WorkloadType.OLTP.ToString();
                    databaseViewModel.CheckIfValueChangedInDictionary();
                }
            }
        }

        public bool DSSWorkloadType
        {
            get { return GetWorkLoadType(WorkloadType.DSS); }
            set 
            {
                if (value)
                {
                    applicationInformation[WorkloadTypeKey] = WorkloadType.DSS.ToString();
                    databaseViewModel.CheckIfValueChangedInDictionary();
                }
            }
        }

        public bool MixWorkloadType
        {
            get { return GetWorkLoadType(WorkloadType.Mix); }
            set 
            {
                if (value)
                {
                    applicationInformation[WorkloadTypeKey] = WorkloadType.Mix.ToString();
                    databaseViewModel.CheckIfValueChangedInDictionary();
                }
            }
        }

        /// <summary>
        /// Stored as "True" or "False" by bool.ToString and read back through GetIsRAC.
        /// </summary>
        public bool IsRAC
        {
            get { return GetIsRAC(); }
            set 
            {
                applicationInformation[RACKey] = value.ToString();
                databaseViewModel.CheckIfValueChangedInDictionary();
            }
        }

        /// <summary>
        /// Stored with int.ToString, e.g. 250 becomes "250", and read back with Int32.Parse; no
        /// range check is made, so zero or negative values are stored as given.
        /// </summary>
        public int DatabaseSizeInGB
        {
            get { return GetSizeInGB(); }
            set 
            {
                applicationInformation[DatabaseSizeInGBKey] = value.ToString();
                databaseViewModel.CheckIfValueChangedInDictionary();
            }
        }

        public int SnapshotsKeptOnline
        {
            get { return GetSnapshotsKeptOnline(); }
            set 
            {
                applicationInformation[SnapshotsKeptOnlineKey] = value.ToString();
                databaseViewModel.CheckIfValueChangedInDictionary();
            }
        }

        public int TransactionLogSizeInMB
        {
            get { return GetTransactionLogSizeInMB(); }
            set 
            {
                applicationInformation[TransactionLogSizeInMBKey] = value.ToString();
                databaseViewModel.CheckIfValueChangedInDictionary();
            }
        }

        /// <summary>
        /// Written under ChangeRatePerSnapshotKey and read through GetChangeRatePerDay, which uses
        /// the same key.
        /// </summary>
        public int ChangeRatePerSnapshot
        {
            get { return GetChangeRatePerDay(); }
            set 
            {
                applicationInformation[ChangeRatePerSnapshotKey] = value.ToString();
                databaseViewModel.CheckIfValueChangedInDictionary();
            }
        }

        public int ArchiveLogsKeptOnline
        {
            get { return GetArchiveLogsKeptOnline(); }
            set 
            {
                applicationInformation[ArchiveLogsKeptOnlineKey] = value.ToString();
                databaseViewModel.CheckIfValueChangedInDictionary();
            }
        }

        public int ArchiveLogDestinations
        {
            get { return GetArchiveLogDestinations(); }
            set 
            {
                applicationInformation[ArchiveLogDestinationsKey] = value.ToString();
                databaseViewModel.CheckIfValueChangedInDictionary();
            }
        }

        public int ExtraSpaceInGB
        {
            get { return GetExtraSpaceInGB(); }
            set 
            {
                applicationInformation[ExtraSpaceInGBKey] = value.ToString();
                databaseViewModel.CheckIfValueChangedInDictionary();
            }
        }
        #endregion Application Information Properties

        #region Set Default Values

        /// <summary>
        /// Existing keys are never overwritten, so values already in the dictionary survive. RAC,
        /// SnapshotsKeptOnline, ChangeRatePerSnapshot and ExtraSpaceInGB get no default and stay
        /// absent until set, so their getters return false or 0.
        /// </summary>
        private void SetDefaultValues()
        {
            if (!applicationInformation.ContainsKey(WorkloadTypeKey))
            {
                applicationInformation[WorkloadTypeKey] = WorkloadType.OLTP.ToString();
            }
            if (!applicationInformation.ContainsKey(DatabaseSizeInGBKey))
            {
                applicationInformation[DatabaseSizeInGBKey] = Convert.ToString(1);
            }
            if (!applicationInformation.ContainsKey(TransactionLogSizeInMBKey))
            {
                applicationInformation[TransactionLogSizeInMBKey] = Convert.ToString(1);
            }
            if (!applicationInformation.ContainsKey(ArchiveLogsKeptOnlineKey))
            {
                applicationInformation[ArchiveLogsKeptOnlineKey] = Convert.ToString(0);
            }
            if (!applicationInformation.ContainsKey(ArchiveLogDestinationsKey))
            {
                applicationInformation[ArchiveLogDestinationsKey] = Convert.ToString(0);
            }
        }
        #endregion Set Default Values

        #region Get Values From The Application Information Dictionary

        /// <summary>
        /// A missing key reads as OLTP, the same choice SetDefaultValues writes.
        /// </summary>
        private bool GetWorkLoadType(WorkloadType workloadType)
        {
            if (!applicationInformation.ContainsKey(WorkloadTypeKey))
            {
                return workloadType == WorkloadType.OLTP;
            }
            // string.Equals is ordinal and case-sensitive, so a stored "oltp" matches none of the
            // three members and all three getters return false.
            return applicationInformation[WorkloadTypeKey].Equals(workloadType.ToString());
        }

        private bool GetIsRAC()
        {
            if (!applicationInformation.ContainsKey(RACKey))
            {
                return false;
            }
            // bool.Parse accepts "True" or "False" in any case, with surrounding whitespace, and
            // throws FormatException for any other text.
            return bool.Parse(applicationInformation[RACKey]);
        }

        private int GetSizeInGB()
        {
            if (!applicationInformation.ContainsKey(DatabaseSizeInGBKey))
            {
                return 0;
            }
            // Int32.Parse throws FormatException on non-numeric text and OverflowException outside
            // the int range, e.g. "3000000000".
            return Int32.Parse(applicationInformation[DatabaseSizeInGBKey]);
        }

        private int GetSnapshotsKeptOnline()
        {
            if (!applicationInformation.ContainsKey(SnapshotsKeptOnlineKey))
            {
                return 0;
            }
            // No default is written for this key, so it reads 0 until first set.
            return Int32.Parse(applicationInformation[SnapshotsKeptOnlineKey]);
        }

        private int GetTransactionLogSizeInMB()
        {
            if (!applicationInformation.ContainsKey(TransactionLogSizeInMBKey))
            {
                return 0;
            }
            // Reads 1 after construction because of the default; the 0 fallback applies only if
            // the key is later removed.
            return Int32.Parse(applicationInformation[TransactionLogSizeInMBKey]);
        }

        private int GetChangeRatePerDay()
        {
            if (!applicationInformation.ContainsKey(ChangeRatePerSnapshotKey))
            {
                return 0;
            }
            // No default is written for this key, so it reads 0 until first set.
            return Int32.Parse(applicationInformation[ChangeRatePerSnapshotKey]);
        }

        private int GetArchiveLogsKeptOnline()
        {
            if (!applicationInformation.ContainsKey(ArchiveLogsKeptOnlineKey))
            {
                return 0;
            }
            // The written default is also 0, so the fallback and the default agree.
            return Int32.Parse(applicationInformation[ArchiveLogsKeptOnlineKey]);
        }

        private int GetArchiveLogDestinations()
        {
            if (!applicationInformation.ContainsKey(ArchiveLogDestinationsKey))
            {
                return 0;
            }
            return Int32.Parse(applicationInformation[ArchiveLogDestinationsKey]);
        }

        private int GetExtraSpaceInGB()
        {
            if (!applicationInformation.ContainsKey(ExtraSpaceInGBKey))
            {
                return 0;
            }
            // No default is written for this key, so it reads 0 until first set.
            return Int32.Parse(applicationInformation[ExtraSpaceInGBKey]);
        }
        #endregion Get Values From The Application Information Dictionary
    }
}
