/*
 * Models one controller of a storage system and the things it owns, and hands out disks for new
 * aggregates. The owned collections are lazy indexes that a registry supplies through
 * DeclareIndexes, each selecting items whose controller reference points at this instance, so
 * DeclareIndexes must run before any collection property is read. GetMoreDrives uses owned spares
 * first, pulls the shortfall from StorageSystem, and marks the first drives as policy spares.
 * MoreDrivesAreAvailable applies the same arithmetic without changing anything. Clear and Delete
 * return owned disks to spare and delete the dependent items.
 */
using GaldaLor.Synergy.Model;
using GaldaLor.Synergy.Core.ModelSupport;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.Core;
using GaldaLor.Synergy.Core.Aspects;
using System.Runtime.Serialization;
using System.Linq;
using System;
using System.Collections.Generic;

namespace GaldaLor.Synergy.Model.Things
{
    [AutoNotifyPropertyChanged]
    [Serializable]
    public class Controller : BelongsToScenario, ICanGetYouMoreDrives, IWantToRegisterIndexes
    {
        /// <summary>
        /// These fields are not serialized and stay null until DeclareIndexes assigns them; reading
        /// the matching property before that throws NullReferenceException.
        /// </summary>
        [NonSerialized]
        Lazy<INotifiableCollection<Aggregate>> aggregates;
        [NonSerialized]
        Lazy<INotifiableCollection<Drive>> ownedDrives;
        [NonSerialized]
        Lazy<INotifiableCollection<Volume>> volumes;
        [NonSerialized]
        Lazy<INotifiableCollection<Card>> cards;
        [NonSerialized]
        Lazy<INotifiableCollection<IGroup>> igroups;
        
        public string Name {get; set;}
        
        public StorageSystem StorageSystem {get; set;}        

        public string ImportedSerialNumber {get; set;}

        public string ImportedSystemID {get; set;}
        
        public OptionDictionary Licenses {get; set;}
        
        public OptionDictionary Options {get; set;}
        
        public OptionDictionary OnboardPortConfiguration {get; set;}

        /// <summary>
        /// All three dictionaries start empty so callers never get null.
        /// </summary>
        public Controller()
        {
            Options = new OptionDictionary();
            Licenses = new OptionDictionary();
            OnboardPortConfiguration = new OptionDictionary();
        }
                
        [OnDeserialized]
        internal void OnDeserialized(StreamingContext context)
        {
            // Fills in any dictionary that the serialized data lacked, keeping the constructor's
            // never-null rule after deserialization.
            if (Options == null)
                Options = new OptionDictionary();
            if (Licenses == null)
                Licenses = new OptionDictionary();                
            if (OnboardPortConfiguration == null)
                OnboardPortConfiguration = new OptionDictionary();
        }
        
        /// <summary>
        /// Returns how many more policy spares must be reserved so that, after count disks are
        /// added, there is one policy spare plus one per 28 other disks, counting only drives the
        /// filter keeps. E.g. 30 other disks, 1 policy spare and count 5 give 35, require 1 +
        /// floor(35/28) = 2, and return 1.
        /// </summary>
        int NewPolicySparesRequiredToAddMoreDrives(IFilterDrives filter, int count)
        {
            int aDiskPerTB = 28;
            
            var orderedDrives = filter.FilterAndOrderByPreference(OwnedDrives);
            // Every role other than policyspare counts toward the ratio, including plain spares.
            int countOfOwnedAggregateDisks = orderedDrives.Where(d => !d.Role.Equals("policyspare")).Count();
            int aggregateDisksAfterAction = countOfOwnedAggregateDisks + count;
            
            // There's always one policy spare, otherwise, we should have as many as needed to keep our ratio
            int policySparesRequired = 1 + (int)Math.Floor((decimal)aggregateDisksAfterAction / (decimal)aDiskPerTB);
            
            // How many more do we need 
            int countOfOwnedPolicySpareDisks = orderedDrives.Count() - countOfOwnedAggregateDisks;            
            // Never negative; surplus policy spares are not released.
            return Math.Max(0, policySparesRequired - countOfOwnedPolicySpareDisks);
        }
        
        IEnumerable<Drive> GetOwnedSpares(IFilterDrives matching, int count)
        {
            // Only plain spares qualify, ordered by the filter's preference and capped at count.
            var spares = OwnedDrives.Where(d => d.Role.Equals("spare"));
            return matching.FilterAndOrderByPreference(spares).Take(count);
        }
             
        public bool MoreDrivesAreAvailable (IFilterDrives filter, int count) 
        {
            // Adds the policy-spare reserve so this check asks for the same total that
            // GetMoreDrives would take.
            count += NewPolicySparesRequiredToAddMoreDrives(filter, count);

            var spares = GetOwnedSpares(filter, count);
            // Only the shortfall beyond owned spares is asked of the storage system, e.g. 6 needed
            // with 4 owned spares asks it for 2.
            var extra = count - spares.Count();              
            return extra <= 0 || StorageSystem.MoreDrivesAreAvailable(filter, extra);
        }
        
        public IEnumerable<Drive> GetMoreDrives (IFilterDrives filter, int count) 
        {
            // Example: count 5 with 1 more reserve needed gives total 6; the first drive becomes a
            // policy spare and five are returned.
            int reserveCount = NewPolicySparesRequiredToAddMoreDrives(filter, count);
            int total = reserveCount + count; 
            
            // First grab from our ownedDrives that are currently spares.
            // Then request whatever we can't obtain from the pool.
            // Grab them all at once for better predictable ordering.
            var spares = GetOwnedSpares(filter, total).ToList();
            // Clamped at zero so a controller with enough spares asks the pool for nothing.
            var deficit = Math.Max(0, total - spares.Count());
            // Drives from the pool become owned spares at once, before any role is assigned here.
            var moreDrives = GetMoreDrivesFromStorageSystemAndTakeOwnership(filter, deficit);
            // Owned spares come ahead of pool drives, so reserves are drawn from the front of this
            // list, and Take(total) caps it.
            var allDrives = spares.Concat(moreDrives).Take(total).ToList();
            
            // Reserve our spares per policy.
            var reserves = allDrives.Take(reserveCount);
            // The first reserveCount drives become policy spares; the remaining drives are
            // returned for the aggregate.
            foreach (var reserve in reserves)
            {
                reserve.Role = "policyspare";
            }

            // Aggregate drives are what's left over
            return allDrives.Skip(reserveCount);
        }
        
        public IEnumerable<Drive> GetMoreDrivesFromStorageSystemAndTakeOwnership (IFilterDrives filter, int count)
        {            
            // A zero or negative count returns nothing and never calls the storage system.
            if (count < 1)
                return Enumerable.Empty<Drive>();
            
            var drives = StorageSystem.GetMoreDrives(filter, count);
            
            foreach (var drive in drives)
            {
                // OwnedDrives selects on OwningController, so setting it here places the drive
                // among this controller's drives.
                drive.OwningController = this;
                drive.Role = "spare";
            }
            
            return drives;
        }

        public INotifiableCollection<Aggregate> Aggregates
        {
            get { return aggregates.Value; }
        }

        public INotifiableCollection<Drive> OwnedDrives
        {
            get { return ownedDrives.Value; }
        }

        public INotifiableCollection<Volume> Volumes
        {
            get { return volumes.Value; }
        }

        public INotifiableCollection<Card> Cards
        {
            get { return cards.Value; }
        }

        public INotifiableCollection<IGroup> IGroups
        {
            get { return igroups.Value; }
        }

        /// <summary>
        /// Each index selects by the item's controller reference compared with this instance, so an
        /// item's membership follows that reference.
        /// </summary>
        void IWantToRegisterIndexes.DeclareIndexes (IHandleIndexRegistrations registry)
        {
            aggregates = registry.DeclareIndex<Aggregate>(this, aggregate => aggregate.Controller == this); 
            ownedDrives = registry.DeclareIndex<Drive>(this, drive => drive.OwningController == this);            
            cards = registry.DeclareIndex<Card>(this, card => card.Controller == this);
            volumes = registry.DeclareIndex<Volume>(this, volume => volume.Controller == this);
            igroups = registry.DeclareIndex<IGroup>(this, igroup => igroup.Controller == this);
        }

        void UnassignOwnedDisks()
        {
            // ToList takes a snapshot before the loop changes OwningController, the property that
            // OwnedDrives selects on.
            OwnedDrives.ToList().ForEach(drive => 
            {
                drive.OwningController = null;
                drive.Role = "spare";
            });
        }
        
        public void Clear()
        {
            // Disks go back to unowned spares before the aggregates, cards, groups and volumes
            // that used them are deleted.
            UnassignOwnedDisks();
            
            Aggregates.DeleteAll();
            Cards.DeleteAll();
            IGroups.DeleteAll();
            Volumes.DeleteAll();
        }
        
        public override void Delete()
        {
            Clear();
            // Detaches from the storage system before the base deletion runs.
            StorageSystem = null;
            base.Delete();
        }
        
        /// <summary>
        /// Produces an name that is neither empty nor currently taken, based on the prefix given.
        /// This isn't guaranteed not to conflict with something subsequently made. (i.e. Don't use it for creation logic)
        /// </summary>
        public string GetNextUncontestedAggregateName(string prefix = "aggr")
        {
            // Only names with the prefix are counted. The search starts at that count and walks
            // upward, e.g. with aggr0 and aggr2 it starts at 2, finds it taken, and returns aggr3.
            var existingNames = new HashSet<string>(Aggregates.Select(a => a.Name).Where(n => n.StartsWith(prefix)));
            int number = existingNames.Count();
            
            while (true)
            {
                var name = string.Format("{0}{1}", prefix, number);
                if (!existingNames.Contains(name))
                    return name;
                number++;
            }
        }

        public bool IsAggrNameExisted(string aggrName)
        {
            // SingleOrDefault throws InvalidOperationException if two aggregates share the name.
            if (Aggregates.Where(aggr => aggr.Name == aggrName).SingleOrDefault() != null)
            {
                return true;
            }
            return false;
        }
    }
}
