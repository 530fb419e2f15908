/*
 * Groups a storage system's drives into pools of equal DriveSpec, with the largest pool first, and
 * exposes them as a sequence of groupings. The pools are built lazily on first enumeration and
 * dropped whenever the system's full drive collection raises CollectionChanged; Dispose removes
 * that handler. DriveSpec gives each drive a shared spec object, by physical drive model when
 * known and otherwise by type, speed and rounded capacity, cached in static dictionaries for the
 * whole process.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Collections.Specialized;
using System.Linq;
using GaldaLor.Synergy.Model.Things;

namespace GaldaLor.Synergy.Model.Building {
    public class DrivePooler : IDisposable, IEnumerable<IGrouping<DriveSpec, Drive>> {
        private readonly StorageSystem system;
        private IEnumerable<IGrouping<DriveSpec, Drive>> drivePools;

        public DrivePooler(StorageSystem system) {
            this.system = system;

            AttachToStorageSystem();
            ResetPools();
        }

        private void RebuildPools() {
            // ToList fixes the pools until the next reset. OrderByDescending is stable, so pools
            // with equal counts keep the order in which GroupBy first met their spec.
            this.drivePools = system.AllDrives.GroupBy(d => DriveSpec.For(d)).OrderByDescending(g => g.Count()).ToList();
        }

        private void ResetPools() {
            // The next enumeration rebuilds the pools through EnsurePoolsPresent.
            this.drivePools = null;
        }
        private void EnsurePoolsPresent() {
            if ( null == drivePools) {
                RebuildPools();
            }
        }

        #region Storage System
        private void AttachToStorageSystem() {
            // Need to use "All" because the pools need to include even assigned drives
            this.system.AllDrives.CollectionChanged += StorageSystem_AllDrives_CollectionChanged;
        }
        private void DetachFromStorageSystem() {
            // Dynamic drive allocation makes use of the unassigned, but the pools include all drives
            this.system.AllDrives.CollectionChanged -= StorageSystem_AllDrives_CollectionChanged;
        }
        private void StorageSystem_AllDrives_CollectionChanged(object sender, NotifyCollectionChangedEventArgs e) {
            // Only adding, removing or resetting drives clears the pools; changing a drive's own
            // properties does not.
            ResetPools();
        }
        #endregion Storage System

        #region IDisposable Support
        public void Dispose() {
            // The cached pools are kept, so enumeration still works after Dispose but no longer
            // follows changes to the collection.
            DetachFromStorageSystem();
        }
        #endregion IDisposable Support

        #region IEnumerable<IGrouping<DriveSpec,Drive>>

        public IEnumerator<IGrouping<DriveSpec, Drive>> GetEnumerator() {
            EnsurePoolsPresent();
            // The enumerator walks the list cached at this moment; a reset during enumeration
            // replaces the field, not this list.
            return drivePools.GetEnumerator();
        }
        IEnumerator IEnumerable.GetEnumerator() {
            EnsurePoolsPresent();
            return drivePools.GetEnumerator();
        }
        #endregion IEnumerable<IGrouping<DriveSpec,Drive>>
    }

    public sealed class DriveSpec {
        #region Interning
        /// <summary>
        /// Both caches are static, so specs are shared by every storage system in the process and
        /// are never removed.
        /// </summary>
        static private Dictionary<int, DriveSpec> specsByDriveModel = new Dictionary<int, DriveSpec>();
        static private Dictionary<int, DriveSpec> specsByHashCode = new Dictionary<int, DriveSpec>();

        #endregion Interning

        #region Construction
        static public DriveSpec For(Drive drive) {
            DriveSpec spec = null;
            // If the model is known, use that to determine equivalence...
            if (null != drive.PhysicalModelIfKnown) {
                var key = drive.PhysicalModelIfKnown.DriveId;
                // The first drive seen with a given DriveId fixes that id's spec; later drives
                // with the same id get it unchanged, whatever their own speed or capacity.
                if (!specsByDriveModel.TryGetValue(key, out spec)) {
                    spec = new DriveSpec(drive);
                    specsByDriveModel[key] = spec;
                }
                return spec;
            }
            // ... else use the specification values for equivalence.
            return Intern(new DriveSpec(drive));
        }
        static private DriveSpec Intern(DriveSpec spec) {
            // Keyed by hash code: a spec equal to the spec first stored under its hash is replaced
            // by that stored spec; an unequal spec whose hash collides is returned as is.
            var key = spec.GetHashCode();
            DriveSpec matchingSpec = null;
            if (specsByHashCode.TryGetValue(key, out matchingSpec)) {
                return matchingSpec.Equals(spec) ? matchingSpec : spec;
            }
            specsByHashCode[key] = spec;
            return spec;
        }
        private DriveSpec(Drive drive) {
            this.DriveType = drive.DriveClass;
            this.RotationSpeed = drive.ImportedDriveSpeed;
            // Math.Round on a decimal rounds halves to even, so 930.5 becomes 930 and 931.5
            // becomes 932.
            this.RightSizedCapacity = Math.Round((decimal)(GaldaLor.Synergy.CommonMath.Units.WrappedDecimal)drive.CapacitySummary.RightSizedCapacity);
        }
        #endregion Construction

        #region Properties
        public GaldaLor.Synergy.CommonMath.DriveType DriveType { get; private set; }
        public decimal RotationSpeed { get; private set; }
        public decimal RightSizedCapacity { get; private set; }
        #endregion Properties

        #region Overrides
        public override bool Equals(object obj) {
            if (object.ReferenceEquals(obj,this)) {
                return true;
            }
            if (!(obj is DriveSpec)) {
                return false;
            }
            var other = (DriveSpec)obj;
            // Equal when type, speed and rounded capacity all match, which matches the three
            // fields that GetHashCode combines.
            return this.DriveType == other.DriveType
                && this.RotationSpeed == other.RotationSpeed
                && this.RightSizedCapacity == other.RightSizedCapacity
                ;
        }
        public override int GetHashCode() {
            // Multiplying by 7 and 3 before the XOR keeps equal values in different fields from
            // cancelling each other out.
            return
                this.DriveType.GetHashCode() * 7
                ^ this.RotationSpeed.GetHashCode() * 3
                ^ this.RightSizedCapacity.GetHashCode()
                ;
        }
        #endregion Overrides
    }
}
