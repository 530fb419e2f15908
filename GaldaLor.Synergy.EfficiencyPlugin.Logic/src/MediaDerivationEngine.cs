/*
 * Expands a vendor's use cases into per-site media requirements for a year and loads them into a
 * SiteAndPoolAllocator. Each use case yields its atomic workloads for the year. Each workload is
 * run through a closure for every SiteBasis value, and the closure is chosen by the workload's
 * kind.
 */
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Linq;
using static GaldaLor.Synergy.Data.DM;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
	public class MediaDerivationEngine
	{
		readonly List<IUseCase> useCases;

		public MediaDerivationEngine(IVendor vendor)
		{
			useCases = new List<IUseCase>();
			Vendor = vendor;
		}

		public MediaDerivationEngine(IVendor vendor, IEnumerable<IUseCase> useCases) : this(vendor)
		{
			// ToList copies the input, so later changes to the caller's sequence do not reach the
			// engine.
			this.useCases = useCases.ToList();
		}

		public IVendor Vendor { get; private set; }

		public ReadOnlyCollection<IUseCase> UseCases
		{
			get { return new ReadOnlyCollection<IUseCase>(useCases); }
		}

		public void AddUseCase(IUseCase useCase)
		{
			useCases.Add(useCase);
		}

		public IEnumerable<DerivedMediaRequirement> YieldMediaRequirementsForYear(int yearsSincePurchase)
		{
			// The query is deferred, so nothing is derived until it is enumerated. Null per-site
			// results from unrecognised workload kinds are dropped.
			IEnumerable<DerivedMediaRequirement> ret =  
				from u in useCases
				from w in u.YieldAtomicWorkloadsForYear(yearsSincePurchase)
				from r in YieldMediaRequirementsForWorkload(w)
				where r != null
				select r;
			return ret;
		}

		/// <summary>
		/// Given one workload, produce a media requirement for each site. 
		/// </summary>
		public IEnumerable<DerivedMediaRequirement> YieldMediaRequirementsForWorkload(IAtomicWorkload atomicWorkload)
		{
			// One requirement per SiteBasis value, in enum order.
			var sitesBasesAsSIE = Enum.GetValues(typeof(SiteBasis)).Cast<SiteBasis>();

			var ret = (from site in sitesBasesAsSIE 
			           select new { site, requirementForSite = GetDeriverClosureForWorkload(atomicWorkload) })
				      .Select(a=> a.requirementForSite(a.site));
			return ret;
		}

		public Func<SiteBasis, DerivedMediaRequirement> GetDeriverClosureForWorkload(IAtomicWorkload atomicWorkload)
		{
			// Generic workloads use the vendor's calculator for the site, and custom workloads
			// derive their own. Any other kind yields null.
			if (atomicWorkload is IGenericAtomicWorkload)
				return s => Vendor.SiteMediaRequirementCalculators[s]((atomicWorkload as IGenericAtomicWorkload));
			if (atomicWorkload is ICustomAtomicWorkload)
				return s => ((atomicWorkload as ICustomAtomicWorkload).DeriveMediaRequirementForVendorForSite(Vendor, s));
			return s => null;
		}

		public SiteAndPoolAllocator ProduceSiteAndPoolAllocatorForYear(int yearsSincePurchase)
		{
			
			var ret = new SiteAndPoolAllocator();
			foreach (var mreq in YieldMediaRequirementsForYear(yearsSincePurchase))
			{
				ret.AddMediaRequirement(mreq);
			}
			return ret;
		}
	}
}
