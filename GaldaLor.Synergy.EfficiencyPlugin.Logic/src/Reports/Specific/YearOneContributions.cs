/*
 * Builds one column series per engine vendor for year one, with one point per default extractor.
 * Each point applies that extractor to the size in GiB of every matching storage requirement and
 * sums the results. Requirements come from the single site that passes SiteFilter and are further
 * narrowed by UseCaseFilter.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GaldaLor.Synergy.EfficiencyPlugin.Logic;
using Dundas.Charting.WinControl;
using GaldaLor.Synergy.EfficiencyPlugin.Reporting;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic.Reports.Specific
{
    [Automatic, AutoTest]
    public class YearOneContributions : AbstractFourYearSeriesFactory
    {
        public YearOneContributions()
            : base("Storage Requirements & Savings", @"Demand storage requirements & savings at EOY1", ISeriesChartIndex.YearOneContributions)
        {
            // Only year one is used, because GetSeries reads Years[0].
            this.Years = new int[] { 1 };
            this.Labels = new string[] { "EOY1" };
            VendorFilter = v => v.Name.Equals("GaldaLor");
            SiteFilter = s => s.Basis == SiteBasis.Production;
            UseCaseFilter = u => true;
        }

        public Func<IVendor, bool> VendorFilter { get; set; }
        public Func<Site, bool> SiteFilter { get; set; }
        public Func<IUseCase, bool> UseCaseFilter { get; set; }

        public override IEnumerable<SeriesDefinition> GetSeries(EfficiencyEngine engine)
        {
            var year = Years[0];
            var vendors = engine.Vendors;

            var extractors = MediaRequirementExtractor.DefaultExtractors;

            // The query is lazy: results are fetched when the series are enumerated, and the
            // requirement filter runs again for each extractor. Example: two extractors and
            // requirements of 100 and 50 GiB give two points, each the sum of that extractor over
            // 100 and 50.
            return from vendor in vendors
                   let results = engine.GetResultsForVendorForYear(vendor, year)
                   select new SeriesDefinition
                       {
                           Name = vendor.Name,
                           Group = vendor.Name,
                           Labels = extractors.Select(e => e.Name),
                           SeriesFactory = new Series(vendor.Name)
                           {
                               Type = Dundas.Charting.WinControl.SeriesChartType.Column
                           },
                           Points = extractors
                               .Select(e => GetFilteredRequirementsFromResults(results)
                                   .Select(req => e.Method.Invoke(req.Size_GiB))
                                   .Sum())
                       };
        }

        IEnumerable<DerivedMediaRequirement> GetFilteredRequirementsFromResults(ResultsForYearForVendor results)
        {
            // Get the single site that meets the SiteFilter specifications
            var site = results.Sites.SingleOrDefault(SiteFilter);
            // SingleOrDefault returns null when no site matches, which yields an empty sequence
            // and so points of zero. It throws when more than one site matches.
            if (site == null) return Enumerable.Empty<DerivedMediaRequirement>();

            return from sp in site.StoragePools
                   from req in sp.DerivedMediaRequirements
                   where UseCaseFilter(req.AtomicWorkload.UseCase)
                   select req;
        }
    }
}
