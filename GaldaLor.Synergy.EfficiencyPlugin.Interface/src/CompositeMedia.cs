/*
 * One media requirement with the pool and site it is placed in, as the pools and sites trees show it.
 */
using GaldaLor.Synergy.EfficiencyPlugin.Logic;

namespace GaldaLor.Synergy.EfficiencyPlugin.Interface
{
    public class CompositeMedia
    {
        public CompositeMedia(Site site, StoragePool pool, DerivedMediaRequirement media)
        {
            Site = site;
            Pool = pool;
            Media = media;
        }

        public Site Site { get; private set; }
        public StoragePool Pool { get; private set; }
        public DerivedMediaRequirement Media { get; private set; }
    }
}
