/*
 * Stores, per storage system identifier, whether aggregates should be built automatically after
 * disk assignment, and raises SettingChanged after every write or removal. SetAutoAggrBuild and
 * RemoveAutoAggrBuild are the only members that announce changes, so assigning the dictionary
 * property directly raises nothing. GetSystemAutoAggrBuildSetting reads the same dictionary and
 * falls back to a disabled setting.
 */
namespace GaldaLor.Synergy.StorageWorkBench.Model
{
    using System;
    using System.Linq;

    using GaldaLor.Synergy.Common.Utility;
    using GaldaLor.Synergy.Model.Things;

    /// <summary>
    /// The settings for storage work bench.
    /// </summary>
    public class StorageWorkbenchSettings
    {
        #region Constructors

        /// <summary>
        /// Initializes a new instance of the <see cref="StorageWorkbenchSettings"/> class.
        /// </summary>
        public StorageWorkbenchSettings()
        {
            // Starts empty, so every system reads as disabled through
            // GetSystemAutoAggrBuildSetting until a setting is stored for it.
            this.UserWantsAutoAggrBuildForSystem = new SerializableDictionary<Guid, AutoAggregateBuildSetting>();
        }

        #endregion

        #region Public Properties

        /// <summary>
        /// Gets or sets the systems the user wants to auto create
        /// aggregates after disk assignment.
        /// </summary>
        public SerializableDictionary<Guid, AutoAggregateBuildSetting> UserWantsAutoAggrBuildForSystem { get; set; }

        #endregion

        #region Public Events

        /// <summary>
        /// Event for property changed.
        /// </summary>
        public event System.ComponentModel.PropertyChangedEventHandler SettingChanged;
        #endregion

        #region Public Methods

        /// <summary>
        /// Set auto aggregate creation setting for system.
        /// </summary>
        /// <param name="system">The system.</param>
        /// <param name="autoBuild">The auto build setting.</param>
        public void SetAutoAggrBuild(StorageSystem system, AutoAggregateBuildSetting autoBuild)
        {
            // Updates or inserts by system.Identifier, so a second call for the same system
            // replaces its value instead of adding a duplicate key.
            if (this.UserWantsAutoAggrBuildForSystem.Keys.Contains(system.Identifier))
            {
                this.UserWantsAutoAggrBuildForSystem[system.Identifier] = autoBuild;
            }
            else
            {
                this.UserWantsAutoAggrBuildForSystem.Add(system.Identifier, autoBuild);
            }

            // The system, not this settings object, is passed as sender so handlers can tell which
            // system changed; the property name is the same for every change.
            var handler = this.SettingChanged;
            if (handler != null)
            {
                handler(system, new System.ComponentModel.PropertyChangedEventArgs("UserWantsAutoAggrBuildForSystem"));
            }
        }

        /// <summary>
        /// Remove auto aggregate creation setting for system.
        /// </summary>
        /// <param name="system">The system.</param>
        public void RemoveAutoAggrBuild(StorageSystem system)
        {
            this.UserWantsAutoAggrBuildForSystem.Remove(system.Identifier);
            // Raised even when no entry existed for the system, since the result of the removal is
            // not checked.
            var handler = this.SettingChanged;
            if (handler != null)
            {
                handler(system, new System.ComponentModel.PropertyChangedEventArgs("UserWantsAutoAggrBuildForSystem"));
            }
        }

        /// <summary>
        /// Get auto aggregate creation setting for system.
        /// </summary>
        /// <param name="system">The system.</param>
        /// <returns>The auto aggregate creation setting for the system; a disabled setting if none is stored.</returns>
        public AutoAggregateBuildSetting GetSystemAutoAggrBuildSetting(StorageSystem system)
        {
            if (this.UserWantsAutoAggrBuildForSystem.Keys.Contains(system.Identifier))
            {
                return this.UserWantsAutoAggrBuildForSystem[system.Identifier];
            }

            // The fallback is built fresh on each call and not stored, so reading never adds an
            // entry to the dictionary.
            return new AutoAggregateBuildSetting()
            {
                AutoAggregateBuild = false
            };
        }
        #endregion
    }
}
