/*
 * Exposes a database workload's performance figures as typed properties over a shared option
 * dictionary, where each value is stored as a string under a fixed key. Getters parse the stored
 * string and fall back to 0 or false when the key is absent, so an unset figure never throws.
 * Setters write the string form and then ask the parent database view model to check the
 * dictionary for changes. Change notification is delegated to a PostSharp aspect instance that the
 * constructor creates before anything else runs.
 */
using System;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Core.Interfaces;
using GaldaLor.Synergy.Model.Things;
using PostSharp;
using PostSharp.Aspects;

namespace GaldaLor.Synergy.RequirementsWorkbench.DatabaseApplication.ViewModel
{
    /// <summary>
    /// Class to hold Database Performance view model.
    /// </summary>
    public class DatabasePerformanceViewModel : IHaveOnPropertyChangedMethod, System.ComponentModel.INotifyPropertyChanged
    {
        #region Properties

        /// <summary>
        /// Property for ReadIO.
        /// </summary>
        public int ReadIO
        {
            // A missing key yields 0 without adding an entry, but a stored string that is not an
            // integer makes int.Parse throw a FormatException.
            get { return applicationInformation.ContainsKey(ReadIOKey) ? int.Parse(applicationInformation[ReadIOKey]) : 0; }
            set
            {
                // The int is stored in string form, and the getter parses it back, so for example
                // setting 250 stores "250" and reads back as 250.
                applicationInformation[ReadIOKey] = value.ToString();
                // The parent is told only after the dictionary holds the new value, so its check
                // sees the updated entry; writing the same value again still triggers the check.
                databaseViewModel.CheckIfValueChangedInDictionary();
            }
        }

        /// <summary>
        /// Property for Latency.
        /// </summary>
        public int Latency
        {
            // Reads the same way as ReadIO, with 0 standing for an absent key.
            get { return applicationInformation.ContainsKey(LatencyKey) ? int.Parse(applicationInformation[LatencyKey]) : 0; }
            set
            {
                applicationInformation[LatencyKey] = value.ToString();
                databaseViewModel.CheckIfValueChangedInDictionary();
            }
        }

        /// <summary>
        /// Property for RandomIO.
        /// </summary>
        public int RandomIO
        {
            get { return applicationInformation.ContainsKey(RandomIOKey) ? int.Parse(applicationInformation[RandomIOKey]) : 0; }
            set
            {
                applicationInformation[RandomIOKey] = value.ToString();
                databaseViewModel.CheckIfValueChangedInDictionary();
            }
        }

        /// <summary>
        /// Property for DatabaseReadRate.
        /// </summary>
        public int DatabaseReadRate
        {
            // Every integer figure follows the same store-as-string and parse-on-read pattern,
            // each under its own key constant.
            get { return applicationInformation.ContainsKey(DatabaseReadRateKey) ? int.Parse(applicationInformation[DatabaseReadRateKey]) : 0; }
            set
            {
                applicationInformation[DatabaseReadRateKey] = value.ToString();
                databaseViewModel.CheckIfValueChangedInDictionary();
            }
        }

        /// <summary>
        /// Property for Read Growth Rate.
        /// </summary>
        public int ReadGrowthRate
        {
            get { return applicationInformation.ContainsKey(ReadGrowthRateKey) ? int.Parse(applicationInformation[ReadGrowthRateKey]) : 0; }
            set
            {
                applicationInformation[ReadGrowthRateKey] = value.ToString();
                databaseViewModel.CheckIfValueChangedInDictionary();
            }
        }

        /// <summary>
        /// Property for Database Write Rate.
        /// </summary>
        public int DatabaseWriteRate
        {
            get { return applicationInformation.ContainsKey(DatabaseWriteRateKey) ? int.Parse(applicationInformation[DatabaseWriteRateKey]) : 0; }
            set
            {
                applicationInformation[DatabaseWriteRateKey] = value.ToString();
                databaseViewModel.CheckIfValueChangedInDictionary();
            }
        }

        /// <summary>
        /// Property for Write Growth Rate.
        /// </summary>
        public int WriteGrowthRate
        {
            get { return applicationInformation.ContainsKey(WriteGrowthRateKey) ? int.Parse(applicationInformation[WriteGrowthRateKey]) : 0; }
            set
            {
                applicationInformation[WriteGrowthRateKey] = value.ToString();
                databaseViewModel.CheckIfValueChangedInDictionary();
            }
        }

        /// <summary>
        /// Property for LogRate.
        /// </summary>
        public int LogRate
        {
            get { return applicationInformation.ContainsKey(LogRateKey) ? int.Parse(applicationInformation[LogRateKey]) : 0; }
            set
            {
                applicationInformation[LogRateKey] = value.ToString();
                databaseViewModel.CheckIfValueChangedInDictionary();
            }
        }

        /// <summary>
        /// Property for IsLogsMultiplexed.
        /// </summary>
        public bool IsLogsMultiplexed
        {
            // The short-circuiting && returns false for an absent key without calling bool.Parse,
            // and bool.Parse accepts "True" or "False" in any letter case.
            get { return applicationInformation.ContainsKey(IsLogsMultiplexedKey) && bool.Parse(applicationInformation[IsLogsMultiplexedKey]); }
            set
            {
                // bool.ToString writes "True" or "False", which bool.Parse reads back.
                applicationInformation[IsLogsMultiplexedKey] = value.ToString();
                databaseViewModel.CheckIfValueChangedInDictionary();
            }
        }       
        #endregion

        #region Instance Variables

        /// <summary>
        /// These key strings are the only link between each property and its dictionary entry, so
        /// changing one makes values saved under the old key read as defaults.
        /// </summary>
        private const string ReadIOKey = "ReadIO";
        private const string LatencyKey = "Latency";
        private const string RandomIOKey = "RandomIO";
        private const string DatabaseReadRateKey = "DatabaseReadRate";
        private const string ReadGrowthRateKey = "ReadGrowthRate";
        private const string DatabaseWriteRateKey = "DatabaseWriteRate";
        private const string WriteGrowthRateKey = "WriteGrowthRate";
        private const string LogRateKey = "LogRate";
        private const string IsLogsMultiplexedKey = "IsLogsMultiplexed";
        /// <summary>
        /// Parent model whose CheckIfValueChangedInDictionary runs after every property set.
        /// </summary>
        private DatabaseViewModel databaseViewModel;
        /// <summary>
        /// Backing store for all properties, supplied by the caller and used in place rather than
        /// filled from a separate set of fields.
        /// </summary>
        private OptionDictionary applicationInformation;

        #endregion

        /// <summary>
        /// Method to set default values.
        /// </summary>
        private void SetDefaultValues()
        {
            // Only the multiplexing flag is seeded, and only when absent, so an existing value
            // loaded into the dictionary is kept; the integer figures need no entry because their
            // getters already return 0.
            if (!applicationInformation.ContainsKey(IsLogsMultiplexedKey))
            {
                // Writes directly to the dictionary rather than through the property, so seeding
                // the default does not call the parent's change check.
                applicationInformation[IsLogsMultiplexedKey] = Convert.ToString(false);
            }
        }

        #region Constructors

        /// <summary>
        /// Constructor with databaseViewModel which retrieves existing values, if any.
        /// </summary>
        /// <param name="applicationInformation">Option dictionary containing application information.</param>
        /// <param name="databaseViewModel">database view model.</param>
        public DatabasePerformanceViewModel(OptionDictionary applicationInformation, DatabaseViewModel databaseViewModel)
        {
            // Runs first so aspect1 exists before any event subscription or notification can reach
            // it.
            this.InitializeAspects();
            this.databaseViewModel = databaseViewModel;
            this.applicationInformation = applicationInformation;
            // Must follow the field assignments, because it reads and writes
            // applicationInformation.
            this.SetDefaultValues();
        }
        #endregion Constructors

        #region Interface Implementations

        #region INotifyPropertyChanged Stuff

        /// <summary>
        /// Implementation for INotifyPropertyChanged.
        /// </summary>
        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged
        {
            // Subscriptions are held by the aspect instance, not by this class, so handlers are
            // lost if aspect1 is replaced.
            add { this.aspect1.PropertyChanged += value; }
            remove { this.aspect1.PropertyChanged -= value; }
        }

        /// <summary>
        /// Method to call when a property has changed.
        /// </summary>
        /// <param name="propertyName">Name of property.</param>
        protected virtual void OnPropertyChanged(string propertyName)
        {
            // Forwards the notification to the aspect, which owns the subscriber list.
            this.aspect1.OnPropertyChanged(propertyName);
        }

        /// <summary>
        /// Method to call when a property has changed.
        /// </summary>
        /// <param name="propertyName">Name of property.</param>
        void IHaveOnPropertyChangedMethod.OnPropertyChanged(string propertyName)
        {
            this.aspect1.OnPropertyChanged(propertyName);
        }

        // Explicitly implement interface events so they don't pollute the class' visible part.
        event System.ComponentModel.PropertyChangedEventHandler System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        {
            // Routes interface subscriptions through the public event so both paths reach the same
            // aspect handler list.
            add { PropertyChanged += value; }
            remove {  PropertyChanged -= value; }
        }
        #endregion
        #endregion Interface Implementations

        #region Post Sharp Code

        /// <summary>
        /// Method for constructing the object.
        /// </summary>
        protected virtual void InitializeAspects()
        {
            // Creates an aspect instance bound to this object through the AdviceArgs it receives.
            this.aspect1 = (AutoNotifyPropertyChangedAttribute)new AutoNotifyPropertyChangedAttribute().CreateInstance(new AdviceArgs(this));
            // Gives the aspect this class's OnPropertyChanged as its callback before the aspect is
            // initialized.
            this.aspect1.BaseOnPropertyChanged = this.OnPropertyChanged;
            // Completes the aspect's per-instance setup once its callback is wired.
            this.aspect1.RuntimeInitializeInstance();
        }

        /// <summary>
        /// Set only in InitializeAspects, so every member that uses it relies on the constructor
        /// having run that method.
        /// </summary>
        private AutoNotifyPropertyChangedAttribute aspect1;

        #endregion Post Sharp Code
    }
}
