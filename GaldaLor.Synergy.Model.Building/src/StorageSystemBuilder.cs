/*
 * Builds or extends a StorageSystem through chained calls. A new system comes from CreateSystem,
 * which stores the compatibility information and adds controllers. An existing system can be
 * wrapped by the one-argument constructor, which also looks up its embedded shelf. WithLicense
 * stores a licence on every controller and enforces the local_syncmirror rules, which require that
 * licence before any shelf exists. WithEmbeddedShelf and WithExternalShelves return a
 * ShelvesReference whose Containing fills those shelves with drives, and implicit conversions turn
 * either object back into the builder or the system.
 */
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using System;
using GaldaLor.Synergy.Core.ModelSupport;
using GaldaLor.Synergy.Data;
using static GaldaLor.Synergy.Data.DM;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.Model.Building.Properties;
using GaldaLor.Synergy.CommonMath;

namespace GaldaLor.Synergy.Model.Building {

    public class StorageSystemBuilder {

        public StorageSystem StorageSystem { get; private set; }
        public StorageSystemCompatibilityInformation CompatibilityInformation { get; private set; }
        /// <summary>
        /// Set only when the wrapping constructor finds it or WithEmbeddedShelf creates it; reused
        /// after that.
        /// </summary>
        public Shelf EmbeddedShelf { get; private set; }

        /// <summary>
        /// Leaves the builder empty. CreateSystem must run before any other call, since the other
        /// calls dereference StorageSystem.
        /// </summary>
        public StorageSystemBuilder() {
            this.StorageSystem = null;
            this.CompatibilityInformation = null;
        }

        public StorageSystemBuilder(StorageSystem system) {
            StorageSystem = system;
            CompatibilityInformation = new StorageSystemCompatibilityInformation(system.BoundPlatformIfKnown);
            // Picks the shelf whose model equals the platform's supported embedded shelf. Yields
            // null when none matches and throws if more than one does.
            EmbeddedShelf = system.Shelves.Where(shelf => shelf.ShelfModelIfKnown == CompatibilityInformation.SupportedEmbeddedShelf).SingleOrDefault();
        }

        #region Build system methods
        /// <summary>
        /// Both short overloads only build the compatibility information and hand on to the third.
        /// </summary>
        public StorageSystemBuilder CreateSystem(ScenarioModel model, String systemModel, String ontapVersion) {
            return CreateSystem(model, new StorageSystemCompatibilityInformation(systemModel, ontapVersion));
        }

        public StorageSystemBuilder CreateSystem(ScenarioModel model, BoundPlatformOSRow boundPlatform) {
            return CreateSystem(model, new StorageSystemCompatibilityInformation(boundPlatform));
        }

        /// <summary>
        /// Replaces any system this builder held before; later calls work only on the new one.
        /// </summary>
        public StorageSystemBuilder CreateSystem(ScenarioModel model, StorageSystemCompatibilityInformation compatibilityInfo) {
            CompatibilityInformation = compatibilityInfo;

            var system = new StorageSystem();
            system.Model = model;
            system.BoundPlatformIfKnown = compatibilityInfo.BoundPlatform;
            StorageSystem = system;

            // Controllers are added before any licence call can run; WithLicense only reaches
            // controllers present when it runs.
            StorageSystem.WithControllers();

            return this;
        }
        #endregion

        #region Software components/licensing

        /// <summary>
        /// Writes the same key under the licence name on every controller and returns the builder
        /// for chaining. The check runs first, so a rejected licence reaches no controller.
        /// </summary>
        public StorageSystemBuilder WithLicense(String license, String key = "XXXXXXX") {
        	EnsureLicenseIsValid(license);
            foreach (Controller controller in StorageSystem.Controllers) {
                controller.Licenses[license] = key;
            }

            return this;
        }

    	private void EnsureLicenseIsValid(String license) {
			// Only local_syncmirror is checked; any other licence name passes unchecked.
			if (license == "local_syncmirror") {
				if (!StorageSystem.HasTwoControllers) {
					throw new InvalidOperationException("Cannot enable local_syncmirror on unclustered system");
				}
				if (StorageSystem.BoundPlatformIfKnown.PlatformModelRow.IsEmbedded()) {
					throw new InvalidOperationException("Cannot enable local_syncmirror on embedded system");
				}
				// Order matters: this licence must be set while the system still has no shelves,
				// because mirroring decides the pool split and the even shelf-count rule applied
				// later.
				if (StorageSystem.Shelves.Count > 0) {
					throw new InvalidOperationException("Cannot enable local_syncmirror after creating shelves");
				}
			}
    	}
        #endregion

        #region Create shelves and drives
        /// <summary>
        /// Holds the fixed set of shelves from one builder call so drives can be added to them. The
        /// chain can continue through implicit conversion or enumeration.
        /// </summary>
        public class ShelvesReference : IEnumerable<Shelf> {
            private readonly StorageSystemBuilder builder;
            private readonly IEnumerable<Shelf> shelves;

            public ShelvesReference(StorageSystemBuilder builder, IEnumerable<Shelf> shelves) {
                this.builder = builder;
                // ToList fixes the shelves. The deferred Select from WithExternalShelves would
                // otherwise build new Shelf objects on every enumeration, and Containing would
                // fill shelves other than those first created.
                this.shelves = shelves.ToList();
            }

            /// <summary>
            /// Fills every slot of each shelf with a new drive of the given model. On a mirrored
            /// system shelves alternate between pools in order: four shelves get pools 0, 1, 0, 1.
            /// Otherwise every drive is in pool 0.
            /// </summary>
            public ShelvesReference Containing(DriveRow driveModel) {
                var numPools = builder.StorageSystem.IsMirrored() ? 2 : 1;
                var shelfCounter = 0;

                foreach (Shelf shelf in this) {
                    // The counter is read before it is incremented, so the first shelf gets pool
                    // 0.
                    var pool = shelfCounter++ % numPools;
                    // Slots run from 0 to DriveSlotCount - 1; a shelf with a slot count of 0 gets
                    // no drives.
                    for (var slot = 0; slot < shelf.DriveSlotCount; slot++) {
                        var drive = new Drive(driveModel);
                        drive.Shelf = shelf;
                        drive.ShelfSlot = slot;
                        drive.Pool = pool;
                    }
                }

                return this;
            }

            /// <summary>
            /// Lets a chain that ends in a shelf call be assigned directly to a StorageSystem
            /// variable.
            /// </summary>
            public static implicit operator StorageSystem(ShelvesReference value) {
                return value.builder.StorageSystem;
            }

            public static implicit operator StorageSystemBuilder(ShelvesReference value) {
                return value.builder;
            }

            public IEnumerable<Shelf> GetShelves() {
                return shelves;
            }

            public IEnumerator<Shelf> GetEnumerator() {
                return shelves.GetEnumerator();
            }

            IEnumerator IEnumerable.GetEnumerator() {
                return shelves.GetEnumerator();
            }
        }

        public static implicit operator StorageSystem(StorageSystemBuilder value) {
            return value.StorageSystem;
        }

        /// <summary>
        /// Creates the embedded shelf on the first call only; later calls wrap the same shelf. With
        /// one shelf, Containing always uses pool 0.
        /// </summary>
        public ShelvesReference WithEmbeddedShelf() {
            if(EmbeddedShelf == null) {
                EmbeddedShelf = new Shelf() {
                    StorageSystem = this.StorageSystem,
                    ShelfModelIfKnown = CompatibilityInformation.SupportedEmbeddedShelf,
                    IsEmbedded = true
               };
            }
            return new ShelvesReference(this, new[] { EmbeddedShelf });
        }
        public ShelvesReference WithExternalShelves(ShelfRow shelfModel, int shelfCount) {
			// On a mirrored system the count must be even so that Containing's alternation gives
			// both pools equal shelves. A count of 3 throws; a count of 4 gives two shelves per
			// pool.
			if(StorageSystem.IsMirrored() && shelfCount % 2 == 1) {
				throw new InvalidOperationException(Resources.ShelfCountMustBeEvenForMirroredSystems);
			}
			// Range throws for a negative count, and a count of 0 gives an empty reference. Each
			// shelf gets only its system and model; Number and Stack are set later by
			// StackBuilder.
			IEnumerable<Shelf> shelves = Enumerable.Range(0, shelfCount).Select(idx => {
                return new Shelf() { StorageSystem =  StorageSystem, ShelfModelIfKnown = shelfModel };
            });
            return new ShelvesReference(this, shelves);
        }
        #endregion
    }
}
