/*
 * Orders series factories by ascending ChartIndex, returning 1, 0 or -1, so sorting puts the
 * lowest chart index first and equal indices compare as equal.
 */
using System.Collections.Generic;
using GaldaLor.Synergy.EfficiencyPlugin.Logic.Reports.Specific;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
    public class ISeriesFactoryComparer : IComparer<ISeriesFactory>
    {
        public int Compare(ISeriesFactory factory1, ISeriesFactory factory2)
        {
            return factory1.ChartIndex > factory2.ChartIndex ? 1 : (factory1.ChartIndex == factory2.ChartIndex ? 0 : -1);
        }
    }
}
