/*
 * Finds chart series factories by reflection. Every subtype of ISeriesFactory in its defining
 * assembly that carries AutomaticAttribute directly is created with its parameterless constructor.
 * The sorted variant orders them with ISeriesFactoryComparer.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using GaldaLor.Synergy.EfficiencyPlugin.Reporting;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic.Reports.Specific
{
    public static class SeriesFactoryFinder
    {
        public static IEnumerable<ISeriesFactory> FindAutomaticSeriesFactories()
        {
            // The query is lazy, so each enumeration creates fresh instances; a marked type
            // without a parameterless constructor makes CreateInstance throw.
            return from a in ReflectionHelper.FindSubTypesOf<ISeriesFactory>(typeof(ISeriesFactory).Assembly)
                           .Select(t => new { t = t, atts = t.GetCustomAttributes(typeof(AutomaticAttribute), false) })
                   where a.atts.Count() > 0
                   select Activator.CreateInstance(a.t) as ISeriesFactory;
        }

        public static List<ISeriesFactory> FindSortedAutomaticSeriesFactories()
        {
            var list = new List<ISeriesFactory>();

            foreach (var factory in FindAutomaticSeriesFactories())
            {
                list.Add(factory);
            }

            list.Sort(new ISeriesFactoryComparer());

            return list;
        }
    }
}
