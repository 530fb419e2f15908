/*
 * Gives a controller's new aggregate a default name of the form "aggr" plus a number, starting
 * from the controller's current aggregate count and counting up until the name is not already
 * taken.
 */
using System;
using System.Linq;

using GaldaLor.Synergy.Model.Things;

namespace GaldaLor.Synergy.Model.Building {
    /// <summary>
    /// This class is used to detrmine how to name aggregates
    /// </summary>
    public static class DetermineAggregateName {

        /// <summary>
        /// determine whether the given aggregate name is duplicated or not
        /// </summary>
        public static Boolean IsDuplicatedAggrName(Controller controller, string aggrName) {
            // SingleOrDefault throws InvalidOperationException if two existing aggregates already
            // share this name, so the check relies on names being unique.
            if (controller.Aggregates.Where(aggr => aggr.Name == aggrName).SingleOrDefault() != null) {
                return true;
            }
            return false;
        }


        /// <summary>
        /// This method will auto generate a name for aggregate based on Aggregate index
        /// </summary>
        /// <param name="controller">the controller whose aggregates are named</param>
        public static string DetermineAggrName(Controller controller) {
            // Starting at the count: with aggr0 and aggr2 present, the count of 2 gives aggr2,
            // which is taken, so the loop moves on and returns aggr3.
            int aggrIndex = controller.Aggregates.Count;
            string aggrName = string.Format("aggr{0}", aggrIndex);
            while (IsDuplicatedAggrName(controller, aggrName)) {
                aggrIndex++;
                aggrName = string.Format("aggr{0}", aggrIndex);
            }
            return aggrName;
        }


    }
}
