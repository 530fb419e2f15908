/*
 * Exposes one workload's settings as bindable properties over a shared string dictionary, so the
 * store holds all state and no property caches a value. Every setter writes its entry and then
 * calls the parent DatabaseViewModel's CheckIfValueChangedInDictionary. Name edits and workload
 * changes are first checked by the parent, and a rejected workload change is undone later through
 * the dispatcher. The constructor must receive both objects, because it reads the detail level and
 * then writes defaults into the dictionary.
 */
using System;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Linq;
using System.Windows;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Core.Interfaces;
using GaldaLor.Synergy.Model.Things;

namespace GaldaLor.Synergy.RequirementsWorkbench.DatabaseApplication.ViewModel
{
    using GaldaLor.Synergy.RequirementsWorkbench.Resources.Properties;
    /// <summary>
    /// Only the Application setter raises a change notification explicitly, so every other
    /// notification must come from this attribute.
    /// </summary>
    [AutoNotifyPropertyChanged]
    public class DatabaseApplicationInfoViewModel
    {
        /// <summary>
        /// Indicates whether the database details are at basic or advanced level
        /// </summary>
        public enum DatabaseDetails
        {
            /// <summary>
            /// The dictionary stores the enum member name produced by ToString, not this
            /// description text.
            /// </summary>
            [Description("Basic")]
            Basic,
            [Description("Advanced")]
            Advanced
        }

        /// <summary>
        /// Indicates whether the database is new or existing
        /// </summary>
        public enum DatabaseType
        {
            [Description("New")]
            New,
            [Description("Existing")]
            Existing
        }

        #region Private & Protected Fields
        
        /// <summary>
        /// The parent that receives every change report, performs the name check, and shows or
        /// hides the performance view.
        /// </summary>
        private DatabaseViewModel databaseViewModel;
        /// <summary>
        /// Holds all of this workload's settings as text, including booleans stored as their
        /// ToString output.
        /// </summary>
        private OptionDictionary applicationInformation;
        /// <summary>
        /// These choices are copied into Applications once in the constructor, so later changes to
        /// this array don't reach the bound list.
        /// </summary>
        private string[] applicationTypes = { "Oracle 11g", "Oracle 10g", "Oracle 9i", "SQL Server 2008", "SQL Server 2005", "DB2 9.8", "DB2 9.7", "DB2 9.5", "Other" };
        private string[] protocols = { "FCP", "iSCSI", "NFS" };
        private const string SnapshotsKey = "IsSnapshots";
        private const string SnapMirroredKey = "IsSnapMirrored";
        private const string ProtocolKey = "Protocol";
        private const string SnapManagerKey = "IsSnapManager";
        /// <summary>
        /// The Basic/Advanced pair stores its state in this single key, and the New/Existing pair
        /// uses DatabaseTypeKey.
        /// </summary>
        private const string DatabaseDetailsKey = "DatabaseDetails";
        private const string DatabaseTypeKey = "DatabaseType";
        #endregion

        public DatabaseApplicationInfoViewModel(OptionDictionary applicationInformation, DatabaseViewModel databaseViewModel)
        {
            this.databaseViewModel = databaseViewModel;
            this.applicationInformation = applicationInformation;

            // This reads the stored level before any defaults are written, and SetDefaultValues
            // never sets DatabaseDetailsKey, so a fresh workload starts with the performance view
            // collapsed.
            this.databaseViewModel.DatabasePerformanceViewVisibility = this.IsAdvancedDatabaseDetails ? Visibility.Visible : Visibility.Collapsed;
            
            this.Applications = new ObservableCollection<string>(this.applicationTypes.ToList());
            this.Protocols = new ObservableCollection<string>(this.protocols.ToList());
            
            this.SetDefaultValues();
        }

        #region Public & Properties

        public ObservableCollection<string> Applications { get; private set; }

        public ObservableCollection<string> Protocols { get; private set; }

        public string AppInstanceName
        {
            get
            {
                // A missing name reads as an empty string, while a missing Application reads as
                // null.
                if (!applicationInformation.ContainsKey(Resources.ApplicationNameKey))
                {
                    return string.Empty;
                }

                return applicationInformation[Resources.ApplicationNameKey];
            }
            
            set
            {
                // The parent checks the name against the current workload, and only a false result
                // stores it and reports the change, so a rejected name leaves the old entry in
                // place.
                if (!this.databaseViewModel.CheckIfApplicationNameExistsOrIsEmptyAndAssign(value, this.Application))
                {
                    this.applicationInformation[Resources.ApplicationNameKey] = value;
                    this.databaseViewModel.CheckIfValueChangedInDictionary();
                }
            }
        }

        public bool IsSnapshots
        {
            get
            {
                if (!applicationInformation.ContainsKey(SnapshotsKey))
                {
                    return false;
                }

                // Boolean.Parse reads the "True" or "False" text written by the setter, ignoring
                // case, and throws FormatException for any other stored text.
                return Boolean.Parse(applicationInformation[SnapshotsKey]);
            }

            set
            {
                this.applicationInformation[SnapshotsKey] = value.ToString();
                this.databaseViewModel.CheckIfValueChangedInDictionary();
            }
        }

        public string Application
        {
            get
            {
                if (!applicationInformation.ContainsKey(Resources.ApplicationKey))
                {
                    return null;
                }

                return applicationInformation[Resources.ApplicationKey];
            }

            set
            {
                // The previous workload is captured before the write, so a rejected change can be
                // restored.
                var oldValue = this.Application;

                // Returning early for an unchanged value means a repeated assignment doesn't run
                // the name check or queue another revert.
                if (value == this.Application)
                {
                    return;
                }

                this.applicationInformation[Resources.ApplicationKey] = value;
                this.databaseViewModel.CheckIfValueChangedInDictionary();

                // A new workload can make the existing instance name clash, so the name is checked
                // again against the new value, and true means the change must be undone.
                var needsClearing = this.databaseViewModel.CheckIfApplicationNameExistsOrIsEmptyAndAssign(this.AppInstanceName, value);

                if (needsClearing)
                {
                    // The revert is queued at ContextIdle so it runs after the current setter and
                    // binding update have returned, and the explicit notification makes bound
                    // controls read the old value back. For example, switching from A to B when
                    // the name is taken under B stores B first and later restores A.
                    System.Windows.Application.Current.Dispatcher.BeginInvoke(new Action(delegate
                    {
                        this.applicationInformation[Resources.ApplicationKey] = oldValue;
                        ((IHaveOnPropertyChangedMethod)(object)this).OnPropertyChanged("Application");
                    }), System.Windows.Threading.DispatcherPriority.ContextIdle, null);
                }
            }
        }

        public bool IsSnapMirrored
        {
            get
            {
                if (!applicationInformation.ContainsKey(SnapMirroredKey))
                {
                    return false;
                }

                return Boolean.Parse(applicationInformation[SnapMirroredKey]);
            }

            set
            {
                this.applicationInformation[SnapMirroredKey] = value.ToString();
                this.databaseViewModel.CheckIfValueChangedInDictionary();
            }
        }

        public string Protocol
        {
            get
            {
                if (!applicationInformation.ContainsKey(ProtocolKey))
                {
                    // An unset protocol reads as an empty string rather than null.
                    return string.Empty;
                }

                return applicationInformation[ProtocolKey];
            }

            set
            {
                this.applicationInformation[ProtocolKey] = value;
                this.databaseViewModel.CheckIfValueChangedInDictionary();
            }
        }

        public bool IsSnapManager
        {
            get
            {
                if (!applicationInformation.ContainsKey(SnapManagerKey))
                {
                    return false;
                }

                return Boolean.Parse(applicationInformation[SnapManagerKey]);
            }

            set
            {
                this.applicationInformation[SnapManagerKey] = value.ToString();
                this.databaseViewModel.CheckIfValueChangedInDictionary();
            }
        }

        public bool IsBasicDatabaseDetails
        {
            get
            {
                if (!applicationInformation.ContainsKey(DatabaseDetailsKey))
                {
                    return true; // default for new application
                }
                
                // Equals is ordinal, so the stored text must match the member name Basic exactly.
                return applicationInformation[DatabaseDetailsKey].Equals(DatabaseDetails.Basic.ToString());
            }

            set
            {
                // Setting false does nothing, because the pair shares one key and the entry
                // changes only when the other property is set true.
                if (value)
                {
                    this.applicationInformation[DatabaseDetailsKey] = DatabaseDetails.Basic.ToString();
                    this.databaseViewModel.CheckIfValueChangedInDictionary();

                    // Hiding the performance view is tied to choosing the basic level.
                    this.databaseViewModel.DatabasePerformanceViewVisibility = Visibility.Collapsed;
                }
            }
        }

        public bool IsAdvancedDatabaseDetails
        {
            get
            {
                if (!applicationInformation.ContainsKey(DatabaseDetailsKey))
                {
                    // Returning false here while IsBasicDatabaseDetails returns true means an
                    // unset level reads as basic. If the entry holds any other text, both
                    // properties are false.
                    return false;
                }

                return applicationInformation[DatabaseDetailsKey].Equals(DatabaseDetails.Advanced.ToString());
            }

            set
            {
                if (value)
                {
                    this.applicationInformation[DatabaseDetailsKey] = DatabaseDetails.Advanced.ToString();
                    this.databaseViewModel.CheckIfValueChangedInDictionary();
                    
                    // The performance view is shown only after the advanced level has been stored.
                    this.databaseViewModel.DatabasePerformanceViewVisibility = Visibility.Visible;
                }
            }
        }

        public bool IsNewDatabase
        {
            get
            {
                if (!applicationInformation.ContainsKey(DatabaseTypeKey))
                {
                    return true; // default for new application
                }

                return applicationInformation[DatabaseTypeKey].Equals(DatabaseType.New.ToString());
            }

            set
            {
                // As with the detail level, false is ignored and only the true side writes
                // DatabaseTypeKey.
                if (value)
                {
                    this.applicationInformation[DatabaseTypeKey] = DatabaseType.New.ToString();
                    this.databaseViewModel.CheckIfValueChangedInDictionary();
                }
            }
        }

        public bool IsExistingDatabase
        {
            get
            {
                if (!applicationInformation.ContainsKey(DatabaseTypeKey))
                {
                    // The constructor always writes DatabaseTypeKey, so this fallback is not
                    // reached during construction.
                    return false;
                }

                return applicationInformation[DatabaseTypeKey].Equals(DatabaseType.Existing.ToString());
            }

            set
            {
                if (value)
                {
                    this.applicationInformation[DatabaseTypeKey] = DatabaseType.Existing.ToString();
                    this.databaseViewModel.CheckIfValueChangedInDictionary();
                }
            }
        }
        #endregion

        /// <summary>
        /// Writes only the entries that are missing, straight to the dictionary and bypassing the
        /// setters, so the parent gets no change report for them. Protocol, SnapManager and the
        /// detail level are left unset and rely on their getter fallbacks.
        /// </summary>
        private void SetDefaultValues()
        {
            if (!applicationInformation.ContainsKey(SnapshotsKey))
            {
                this.applicationInformation[SnapshotsKey] = Convert.ToString(false);
            }

            if (!applicationInformation.ContainsKey(SnapMirroredKey))
            {
                this.applicationInformation[SnapMirroredKey] = Convert.ToString(false);
            }

            if (!applicationInformation.ContainsKey(DatabaseTypeKey))
            {
                this.applicationInformation[DatabaseTypeKey] = DatabaseType.New.ToString();
            }
        }
    }
}
