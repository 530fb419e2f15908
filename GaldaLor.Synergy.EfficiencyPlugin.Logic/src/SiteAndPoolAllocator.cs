/*
 * Places derived media requirements into sites and pools. Each requirement goes to the site with
 * its SiteBasis, then to the first pool there whose drive and RAID type match, and a missing site
 * or pool is created on demand. A flat list of every accepted requirement is kept alongside the
 * tree.
 */
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Linq;
using static GaldaLor.Synergy.Data.DM;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
	public class SiteAndPoolAllocator
	{
		List<DerivedMediaRequirement> knownMediaRequirements;
		List<Site> sites;

		public SiteAndPoolAllocator()
		{
			knownMediaRequirements = new List<DerivedMediaRequirement>();
			sites = new List<Site>();
		}

		public SiteAndPoolAllocator(EfficiencyEngine engine, IVendor vendor, int yearsSincePurchase) : this()
		{
			var mediaDerivationEngine = new MediaDerivationEngine(vendor);
			foreach (var mediaRequirement in mediaDerivationEngine.YieldMediaRequirementsForYear(yearsSincePurchase))
			{
				AddMediaRequirement(mediaRequirement);
			}
		}

		public ReadOnlyCollection<DerivedMediaRequirement> MediaRequirements { get { return new ReadOnlyCollection<DerivedMediaRequirement>(knownMediaRequirements); } }
		public ReadOnlyCollection<Site> Sites { get { return new ReadOnlyCollection<Site>(sites); } }

		public void AddMediaRequirement(DerivedMediaRequirement mediaRequirement)
		{
			// DerivedMediaRequirement does not override equality, so only the same instance counts
			// as a duplicate; copies with equal values are accepted.
			if (knownMediaRequirements.Contains(mediaRequirement))
				throw new ArgumentException("media requirement already known", "mediaRequirement");
			AddMediaRequirementToSiteAndPoolCreatingThemIfNecessary(mediaRequirement);
			// The requirement is recorded after placement, so one whose placement throws is not
			// listed.
			knownMediaRequirements.Add(mediaRequirement);
		}

		void AddMediaRequirementToSiteAndPoolCreatingThemIfNecessary(DerivedMediaRequirement mediaRequirement)
		{
			var site = FindOrCreateSiteForMediaRequirement(mediaRequirement);
			var pool = FindOrCreatePoolForMediaRequirement(site, mediaRequirement);
			pool.Add(mediaRequirement);
		}

		Site FindOrCreateSiteForMediaRequirement(DerivedMediaRequirement mediaRequirement)
		{
			foreach (var site in sites)
			{
				// There is at most one site per basis, since sites are created only here.
				if (site.Basis == mediaRequirement.SiteBasis)
					return site;
			}
			// create the site and store on our list
			var createdSite = new Site(mediaRequirement.SiteBasis);
			sites.Add(createdSite);
			return createdSite;
		}

		StoragePool FindOrCreatePoolForMediaRequirement(Site site, DerivedMediaRequirement mediaRequirement)
		{
			foreach (var pool in site.StoragePools)
			{
				if (mediaRequirement.PoolMatchesMyExpectations(pool))
					return pool;
			}
			// The new pool takes the requirement's expected RAID and drive type, so later
			// requirements with the same pair join it.
			return site.AddNewStoragePool(mediaRequirement.ExpectedRaidType, mediaRequirement.ExpectedDriveType);
		}
	}
}
