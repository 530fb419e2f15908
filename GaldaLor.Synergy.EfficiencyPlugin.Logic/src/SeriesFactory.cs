/*
 * Fixed numeric indexes for report charts, plus factories that turn an efficiency engine's results
 * into chart series under a name, a title and a chart index.
 */
namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
	public enum ISeriesChartIndex
	{
		FourYearCostOfEnvironment = 1,
		FourYearCoolingRequirement = 2,
		YearOneContributions = 3,
		FourYearStorageSystemCount = 4,
		FourYearShelfCount = 5,
		FourYearRackSpaceRequirement = 6,
		FourYearDiskType = 7,
		YearOneDiskRole = 8,
		FourYearDiskRole = 9,
		
		/// <summary>
		/// Set well apart from the numbered charts, so charts without a fixed slot share this one
		/// index.
		/// </summary>
		Other = 999
	}
}

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic.Reports.Specific
{
	using System.Collections.Generic;
	using GaldaLor.Synergy.EfficiencyPlugin.Reporting;

	public interface ISeriesFactory
	{
		string Name { get; }
		string Title { get; }
		ISeriesChartIndex ChartIndex { get; }
		IEnumerable<SeriesDefinition> GetSeries(EfficiencyEngine engine);
	}
	
}
