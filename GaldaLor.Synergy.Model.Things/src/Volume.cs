/*
 * Models a storage volume: its name, owning controller and aggregate, size, snapshot settings and
 * four option dictionaries, plus its LUNs and qtrees found through indexes rather than stored
 * lists. The indexes must be declared before Luns, Qtrees, Clear or Delete are used. Deleting
 * deletes all children, then drops the parent links, then runs the base deletion.
 */
using System;
using System.Linq;
using GaldaLor.Synergy.Core.ModelSupport;
using System.Runtime.Serialization;

namespace GaldaLor.Synergy.Model.Things
{
    [Serializable]
    public class Volume : BelongsToScenario, IWantToRegisterIndexes
    {
        /// <summary>
        /// Not serialized, so these stay null in a deserialized copy until DeclareIndexes runs
        /// again.
        /// </summary>
        [NonSerialized]
        Lazy<INotifiableCollection<Lun>> luns;
        [NonSerialized]
        Lazy<INotifiableCollection<Qtree>> qtrees;

        //Constructor:  These values exists when object is instantiated but before data loaded from Synergy, so these initializations are overwritten by data from Synergy.
        public Volume()
        {
            Options = new OptionDictionary();
            Status = new OptionDictionary();
            SnapshotAutoDeleteSettings = new OptionDictionary();
            VolAutoSizeSettings = new OptionDictionary();
        }

        /// <summary>
        /// Serialization can leave a dictionary null, so each one is replaced with an empty
        /// dictionary and callers never need a null check.
        /// </summary>
        [OnDeserialized]
        internal void OnDeserialized(StreamingContext context)
        {
            //fix for NSWAG-4887 - This remove stale options when deserializing at a client.  Don't delete this without considering the impact there!!!
            if (Options == null) Options = new OptionDictionary();
            if (Status == null) Status = new OptionDictionary();
            if (SnapshotAutoDeleteSettings == null) SnapshotAutoDeleteSettings = new OptionDictionary();
            if (VolAutoSizeSettings == null) VolAutoSizeSettings = new OptionDictionary();
        }

        public string Name { get; set; }

        public Controller Controller { get; set; }

        public Aggregate Aggregate { get; set; }

        public string SecurityStyle { get; set; }

        /// <summary>
        /// Signed long, so nothing here stops a negative size.
        /// </summary>
        public long ProvisionedSize_Bytes { get; set; }

        public int SnapReserve_Pct { get; set; } //--  This is a fundamental property

        public string SnapSched { get; set; }  //--  This is a fundamental property


        public OptionDictionary Options { get; set; }

        /// <summary>
        /// options dictionary for volume status
        /// </summary>
        public OptionDictionary Status { get; set; }

        public OptionDictionary SnapshotAutoDeleteSettings { get; set; }

        public OptionDictionary VolAutoSizeSettings { get; set; }

        /// <summary>
        /// Locates subordinate objects via the indexes established for them, and returns a read only collection of them.
        /// </summary>
        public INotifiableCollection<Lun> Luns
        {
            get { return luns.Value; }
        }

        public INotifiableCollection<Qtree> Qtrees
        {
            get { return qtrees.Value; }
        }

        /// <summary>
        /// Passed through to subordinate collections - see e.g. Controller.UnlinkAll();
        /// </summary>
        public void Clear()
        {
            Luns.DeleteAll();
            Qtrees.DeleteAll();
        }

        /// <summary>
        /// Children go first while the indexes still resolve them, then the aggregate and
        /// controller links are cleared before the base deletion.
        /// </summary>
        public override void Delete()
        {
            Clear();
            Aggregate = null;
            Controller = null;
            base.Delete();
        }

        /// <summary>
        /// Each index matches by reference equality on the child's Volume, so a child pointing at
        /// another Volume instance with the same Name is not included.
        /// </summary>
        void IWantToRegisterIndexes.DeclareIndexes(IHandleIndexRegistrations registry)
        {
            luns = registry.DeclareIndex<Lun>(this, l => l.Volume == this); //luns.Value = all Lun instances that have their Volume property set to this.
            qtrees = registry.DeclareIndex<Qtree>(this, q => q.Volume == this);
        }
    }
}
