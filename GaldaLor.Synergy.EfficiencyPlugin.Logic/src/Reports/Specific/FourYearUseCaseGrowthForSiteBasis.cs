/*
 * Charts, per vendor, how much capacity one use case needs at one site basis in each year of
 * Years. Unlike the other four-year factories it passes no chart index and is not marked
 * Automatic. UseCase and SiteBasis must be set before Title or GetSeries is used, since both read
 * them, and an unset UseCase makes both fail on UseCase.Name.
 */
using System.Collections.Generic;
using System.Linq;
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.EfficiencyPlugin.Reporting;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic.Reports.Specific
{
    [AutoTest]
    public class FourYearUseCaseGrowthForSiteBasis : AbstractFourYearSeriesFactory
    {
        public FourYearUseCaseGrowthForSiteBasis() : base("Use Case Growth", "Use case growth by year at this site")
        {
        }

        public IUseCase UseCase { get; set; }
        public SiteBasis SiteBasis { get; set; }

        [AutoTestInstanceCreator]
        public static AbstractFourYearSeriesFactory CreateTestInstance(EfficiencyEngine engine)
        {
            // The test instance takes its use case and site basis from the first derived media
            // requirement of the first pool of the first site in the year-0 GaldaLor results.
            // Those results therefore need at least one site, one pool and one requirement, or
            // First throws.
            var seed = engine.GetResultsForYearForGaldaLor(0).Sites.First().StoragePools.First().DerivedMediaRequirements.First();
            return new FourYearUseCaseGrowthForSiteBasis() { SiteBasis = seed.SiteBasis, UseCase = seed.AtomicWorkload.UseCase };
        }

        public override string Title
        {
            get { return string.Format("{0} size (TiB) at {1}", this.UseCase.Name, this.SiteBasis); }
        }
        
        public override IEnumerable<SeriesDefinition> GetSeries(EfficiencyEngine engine)
        {
            // For each year only sites whose Basis equals SiteBasis are kept, and their pools'
            // derived media requirements are flattened. Requirements whose workload use case
            // matches UseCase by == are summed in GiB, and the total is divided by 1024 to give
            // TiB, so 1536 GiB becomes 1.5.
            return from vendor in from vendor in engine.Vendors select vendor
                   
                   select new SeriesDefinition()
                   {
                       Name = string.Format("{0}: {1} at {2}", vendor.Name, this.UseCase.Name, this.SiteBasis),
                       Group = vendor.Name,
                       Labels = Labels,
                       Points =
                           from year in Years
                           select (from a in
                                       (from site in engine.GetResultsForVendorForYear(vendor, year).Sites
                                        where site.Basis == this.SiteBasis
                                        select site).SelectMany(site => site.StoragePools, (site, pool) => new { site, pool })
                                       .SelectMany(a => a.pool.DerivedMediaRequirements, (a, media) => new { a, media })
                                   where a.media.AtomicWorkload.UseCase == this.UseCase
                                   select (decimal)a.media.Size_GiB).Sum() / 1024.0m
                   };
                   
        }
    }

}
