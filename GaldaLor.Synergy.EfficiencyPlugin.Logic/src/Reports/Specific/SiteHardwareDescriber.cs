/*
 * Turns each site's hardware into a bullet of short text describing its storage systems, shelves
 * and drives. The constructor stores the sites and builds Bullets, which sends each site through
 * ChooseSiteBulletMaker to one of four makers. The maker is chosen by whether the site has shared
 * storage systems and how many pools it has. Multi-pool makers add one child bullet per pool via
 * DescribePoolNode, while single-pool makers fold everything into one line. The text comes from
 * resource format strings, a count*model system label and a GB or TB capacity.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.EfficiencyPlugin.Logic.Properties;
using GaldaLor.Synergy.EfficiencyPlugin.Reporting;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic.Reports.Specific
{
    public class SiteHardwareDescriber
    {
        public SiteHardwareDescriber(IEnumerable<ISiteHardware> sitesHardware)
        {
            this.SitesHardware = sitesHardware;
            // Bullets is a deferred query over the sequence stored just above, so SitesHardware
            // must be set first. No bullet exists until Bullets is enumerated, and each
            // enumeration builds new bullet objects.
            this.Bullets = GetSitesHardwareBullets();
        }

        public IEnumerable<ISiteHardware> SitesHardware { get; private set; }

        private IEnumerable<AbstractBullet> GetSitesHardwareBullets()
        {
            return from siteHardware in SitesHardware
                   select MakeSiteHardwareBullet(siteHardware);
        }

        public IEnumerable<AbstractBullet> Bullets { get; private set; }

        public static AbstractBullet MakeSiteHardwareBullet(ISiteHardware siteHardware)
        {
            var bulletMaker = ChooseSiteBulletMaker(siteHardware);
            return bulletMaker.Invoke(siteHardware);
        }

        /// <summary>
        /// With shared systems, exactly one pool gives the shared single-pool maker, and any other
        /// count, zero included, gives the shared multi-pool maker. Without shared systems, exactly one pool
        /// gives the dedicated single-pool maker. Any other count, zero included, gives the
        /// no-shared multi-pool maker, which yields just the site name when there are no pools.
        /// </summary>
        public static Func<ISiteHardware, AbstractBullet> ChooseSiteBulletMaker(ISiteHardware siteHardware)
        {
            var site = siteHardware.Site;
            if (HasStorageSystems(siteHardware.SiteSharedStorageSystemInformation))
            {
                return siteHardware.PoolHardware.Count != 1
                    ? (Func<ISiteHardware, AbstractBullet>)MakeBulletForSiteWithMultiplePoolsWithSharedHardware
                    : MakeBulletForSiteWithSinglePoolWithSharedHardware;
            }
            if (siteHardware.PoolHardware.Count == 1)
            {
                return MakeBulletForSiteWithSinglePoolButNoSharedHardware;
            }
            Func<ISiteHardware, AbstractBullet> bullet = MakeBulletForMultiPoolSiteWithNoSharedHardware;
            return bullet;
        }

        public static AbstractBullet MakeBulletForMultiPoolSiteWithNoSharedHardware(ISiteHardware siteHardware)
        {
            // The site bullet holds only the site name, and all hardware text sits in one child
            // bullet per pool, in PoolHardware order.
            AbstractBullet bullet = new AbstractBullet(siteHardware.Site.Name);
            foreach (var poolHardware in siteHardware.PoolHardware)
            {
                bullet.Add(MakeBulletForPoolHardware(poolHardware));
            }
            return bullet;
        }

        public static AbstractBullet MakeBulletForSiteWithSinglePoolButNoSharedHardware(ISiteHardware siteHardware)
        {
            // With no shared systems, the single pool's dedicated systems are described in one
            // line prefixed by the site name.
            return new AbstractBullet(DescribeSystemInformationAndPoolShelvesAndDrives(siteHardware.Site.Name, siteHardware.PoolHardware[0].PoolDedicatedStorageSystemInformation, siteHardware.PoolHardware[0]));
        }

        public static AbstractBullet MakeBulletForSiteWithSinglePoolWithSharedHardware(ISiteHardware siteHardware)
        {
            return new AbstractBullet(DescribeSystemInformationAndPoolShelvesAndDrives(siteHardware.Site.Name, siteHardware.SiteSharedStorageSystemInformation, siteHardware.PoolHardware[0]));
        }

        public static AbstractBullet MakeBulletForSiteWithMultiplePoolsWithSharedHardware(ISiteHardware siteHardware)
        {
            // The top line names the site and its shared systems only, for example the site name
            // followed by 2*M for two systems of model M. Shelves and drives appear in the
            // per-pool children.
            AbstractBullet bullet = new AbstractBullet(AddNamePrefix(siteHardware.Site.Name, DescribeStorageSystem(siteHardware.SiteSharedStorageSystemInformation)));
            foreach (var poolHardware in siteHardware.PoolHardware)
            {
                bullet.Add(MakeBulletForPoolHardware(poolHardware));
            }
            return bullet;
        }

        public static string DescribeSystemInformationAndPoolShelvesAndDrives(string prefix, StorageSystemInformation sysInfo, IPoolHardware poolHardware)
        {
            var description = DescribeStorageSystemAndShelvesAndDisks(sysInfo, poolHardware.ShelfInformation, poolHardware.DriveInformation);
            return AddNamePrefix(prefix, description);
        }

        public static string AddNamePrefix(string name, string description)
        {
            return string.Format("{0}: {1}", name, description);
        }
        
        public static AbstractBullet MakeBulletForPoolHardware(IPoolHardware poolHardware)
        {
            return new AbstractBullet(DescribePoolNode(poolHardware));
        }

        public static string DescribePoolNode(IPoolHardware poolHardware)
        {
            // A pool's own systems are mentioned only when it has at least one, and otherwise the
            // child lists just its shelves and drives.
            return HasStorageSystems(poolHardware.PoolDedicatedStorageSystemInformation) ?
                DescribeStorageSystemAndShelvesAndDisks(poolHardware.PoolDedicatedStorageSystemInformation, poolHardware.ShelfInformation, poolHardware.DriveInformation)
                : DescribeShelvesAndDisks(poolHardware.ShelfInformation, poolHardware.DriveInformation);
        }

        public static string DescribeStorageSystem(StorageSystemInformation sysInfo)
        {
            // Three systems of model M give 3*M.
            return string.Format("{0}*{1}", sysInfo.TotalCount, sysInfo.ModelName);
        }

        public static string DescribeShelvesAndDisks(DriveAndShelfInformation shelfInfo, DriveInformation driveInfo)
        {
            // The shelf figure adds internal and external shelves, and the capacity text comes
            // from ConvertMarketingCapacityFromGBToTB.
            return string.Format(Resources.SolutionVendorHardware_ShelvesAndDrives,
                                    shelfInfo.ShelfInformation.InternalShelfCount + shelfInfo.ShelfInformation.ExternalShelfCount,
                                    driveInfo.DriveCountSummary.TotalCount,
                                    ConvertMarketingCapacityFromGBToTB((decimal)driveInfo.DriveCapacitySummary.RawMarketingCapacity),
                                    GaldaLorModelBuilder.NameDriveType(driveInfo.DriveCapacitySummary.DriveType));
        }

        /// <summary>
        /// We want the raw marketing capacity in the hardware table to be shown as GB if raw marketing
        /// capacity is less than or equal to 999.999 GB; otherwise, it will be shown as TB.
        /// </summary>
        private static string ConvertMarketingCapacityFromGBToTB(decimal marketingCapacity_GB)
        {
            // Terabytes are rounded up to whole numbers: 1200 GB gives 2TB and 1000 GB gives 1TB.
            // Below the threshold gigabytes are rounded up instead, so 999.5 GB stays in gigabytes
            // as 1000GB.
            if (marketingCapacity_GB >= 1000)
            {
                var marketingCapacity_TB = Math.Ceiling(marketingCapacity_GB / 1000);
                return marketingCapacity_TB + "TB";
            }
            else
            {
                return Math.Ceiling(marketingCapacity_GB) + "GB";
            }
        }

        public static string DescribeStorageSystemAndShelvesAndDisks(StorageSystemInformation sysInfo, DriveAndShelfInformation shelfInfo, DriveInformation driveInfo)
        {
            return string.Format(Resources.SolutionVendorHardware_SystemAndShelvesAndDrives, DescribeStorageSystem(sysInfo), DescribeShelvesAndDisks(shelfInfo, driveInfo));
        }

        public static bool HasStorageSystems(StorageSystemInformation sysInfo)
        {
            // A null summary counts as having no systems, so absent shared or dedicated
            // information can be passed straight in.
            return sysInfo != null && sysInfo.TotalCount > 0;
        }
    }
}
