/*
 * Builds the four-year rack-space chart data, one series per vendor and one point per year. Each
 * point comes from wrapping that year's vendor results in RackSpace and asking it for the
 * calculated rack-unit requirement. The same RackSpace calculation also drives the yearly
 * rack-space cost, so the chart and the cost estimate stay consistent.
 */
using System.Collections.Generic;
using System.Linq;
using GaldaLor.Synergy.EfficiencyPlugin.Reporting;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic.Reports.Specific
{
	[AutoTest]
	[Automatic]
	public class FourYearRackSpaceRequirement : AbstractFourYearSeriesFactory
	{
		/// <summary>
		/// Passes the chart title, the per-year caption in rack units and this chart's index to the
		/// base class, which provides Labels and Years.
		/// </summary>
		public FourYearRackSpaceRequirement()
			: base("Rack Space Required", "Rack space required (RU) each year", ISeriesChartIndex.FourYearRackSpaceRequirement)
		{
		}

		/// <summary>
		/// Report is supposed to show data points for each vendor for years 1-4, so 
		/// we've got the cross product (nested select) here.
		/// </summary>
		/// <param name="engine"></param>
		/// <returns></returns>
		public override IEnumerable<SeriesDefinition> GetSeries(EfficiencyEngine engine)
		{
			// The series are built lazily, so each enumeration creates a new RackSpace for every
			// vendor and year and queries the engine again.
			return engine.Vendors
				.Select(vendor => vendor)
				.Select(vendor => new SeriesDefinition
				                  	{
				                  		Name = vendor.Name,
				                  		Group = vendor.Name,
				                  		Labels = Labels,
				                  		Points =
				                  			Years.Select(year => new { year, results = engine.GetResultsForVendorForYear(vendor, year) }).
				                  				Select(a => new RackSpace(a.results).GetCalculatedRackSpaceRequirement())
				                  	});
		}
	}
}
