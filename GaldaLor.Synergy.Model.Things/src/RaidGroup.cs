/*
 * Models one RAID group inside an aggregate: its name, owning aggregate, plex and group numbers,
 * and the drives that point back to it. The drive set comes from an index built in DeclareIndexes,
 * so that call must run before Drives is read. The drives field is not serialized and is set only
 * by that call.
 */
using System;
using System.Runtime.Serialization;
using GaldaLor.Synergy.Core.ModelSupport;

namespace GaldaLor.Synergy.Model.Things
{
    /// <summary>
    /// A Raid Subgroup that can be on components of type aggregate.
    /// </summary>
    [Serializable]
    public class RaidGroup : BelongsToScenario, IWantToRegisterIndexes
    {
        public RaidGroup()
        {
            // Both numbers start at -1, so an unset value can be told apart from plex or group 0.
            this.PlexNumber = -1;
            this.RaidGroupNumber = -1;
        }

        #region Persisted Attributes

        public string Name { get; set; }

        public Aggregate Aggregate { get; set; }

        public int PlexNumber { get; set; }

        /// <summary>
        /// An Integer that identifies the raid group within each plex.
        /// </summary>
        public int RaidGroupNumber { get; set; }

        #endregion
        #region Indexed Collections

        [NonSerialized]
        private Lazy<INotifiableCollection<Drive>> drives;
        /// <summary>
        /// The index is built on first read and holds every drive whose RaidGroup is this group.
        /// </summary>
        public INotifiableCollection<Drive> Drives => this.drives.Value;

        void IWantToRegisterIndexes.DeclareIndexes(IHandleIndexRegistrations registry)
        {
            // Lazy<T> chosen instead of lock object for this collection b/c:
            // (a) lazy<T> is thread safe
            // (b) lock is also serialized to avoid improper use post deserialize
            // (c) lazy<T> doesn't collide with user supplied locking (client code)
            // (d) collection isn't needed when model is in a background context

            this.drives = registry.DeclareIndex<Drive>(this, drive => drive.RaidGroup == this);
        }
        #endregion

        public override void Delete()
        {
            // The aggregate link is cleared first, so the group is detached from its aggregate
            // before the base deletion runs.
            this.Aggregate = null;

            base.Delete();
        }

        #region Serialization Callbacks
        // Called during serialization, Required if Auto property notification is turned on
        [OnDeserializing]
        public void OnDeserializing(StreamingContext streamingContext)
        {
            // Deserialization does not run the constructor, so aspects are set up here before any
            // fields are restored.
            this.InitializeAspects();
        }
        #endregion
    }
}
