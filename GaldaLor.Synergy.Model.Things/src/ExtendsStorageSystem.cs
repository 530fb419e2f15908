/*
 * Extension methods that answer questions about a StorageSystem. They report whether its platform
 * is embedded, finding the platform first through the bound platform and otherwise by matching the
 * imported model name in the platform data. They also report whether its controllers carry any
 * aggregates, or any dedicated root aggregate.
 */
using System.Linq;
using GaldaLor.Synergy.Core.ModelSupport;
using GaldaLor.Synergy.Data;
using static GaldaLor.Synergy.Data.DM;

namespace GaldaLor.Synergy.Model.Things
{
    public static class ExtendsStorageSystem
    {
        public static bool IsEmbedded(this StorageSystem system)
        {
            // The bound platform takes precedence, and the name lookup runs only when it yields no
            // row. A system that matches neither counts as not embedded.
            var platformModelRow = FindPlatformFromBoundPlatform(system) ?? FindPlatformFromImportedModelIdentifier(system);
            if (platformModelRow == null)
            {
                return false;
            }
            return platformModelRow.IsEmbedded();
        }

        public static PlatformModelRow FindPlatformFromBoundPlatform(this StorageSystem system)
        {
            if (system.BoundPlatformIfKnown == null)
            {
                return null;
            }
            return system.BoundPlatformIfKnown.PlatformModelRow;
        }

        public static PlatformModelRow FindPlatformFromImportedModelIdentifier(this StorageSystem system)
        {
            // The match uses string Equals, so it is case-sensitive, and it returns the first
            // matching row or null.
            return LazyDataManagerLoader.DataManager.PlatformModel.FirstOrDefault(r => r.Name.Equals(system.ImportedModel));
        }

        /// <summary>
        /// This function returns the true if the StorageSystem has the aggregate defined
        /// </summary>
        /// <param name="system">the storage system</param>
        /// <returns>Return boolean value if aggregates in defined </returns>
        public static bool HasAggregatesDefined(this StorageSystem system)
        {
            if (null == system.Controllers)
            {
                return false;
            }
            // Controllers whose Aggregates is null or empty are skipped, so a system that has
            // controllers but no aggregates returns false.
            var controllersWithAggregates = system.Controllers.ToList().Where(c => null != c.Aggregates && c.Aggregates.Count > 0);
            
            if (controllersWithAggregates.ToList().Count != 0)
            {
                return true;
            }
            return false;
        }

        public static bool HasDedicatedRootAggr(this StorageSystem system)
        {
            // Like HasAggregatesDefined, a null Controllers or a controller whose
            // Aggregates is null counts as having no aggregates.
            if (null == system.Controllers)
            {
                return false;
            }
            var aggrList = system.Controllers.Where(c => null != c.Aggregates).SelectMany(c => c.Aggregates.Where(a => a.IsDedicatedRoot));
            if (aggrList.Count() > 0)
            {
                return true;
            }
            return false;
        }
    }
}
