/*
 * Separates aggregates whose names start with "auto_aggr" and that are not imported (the
 * auto-built ones) from all others. It can report whether a system holds any other aggregate, and
 * it can delete only the auto-built ones. A settings class carries two flags. A record class
 * captures an aggregate with its drive count and the capacity summary of its first drive.
 */
using System;
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.Model.Things;
using System.Linq;

namespace GaldaLor.Synergy.StorageWorkBench.Model
{
    public class AutoAggregateBuildSetting
    {
        public bool AutoAggregateBuild { get; set; }
        public bool RootAggregate { get; set; }
    }

    public static class ExtendsModelObjectsToSupportAggregateBuild
    {
        /// <summary>
        /// Returns false when the system has no aggregates. When auto build is off, every aggregate
        /// counts as manual, so it returns true. Otherwise it returns true only if some controller
        /// holds an aggregate that neither has the "auto_aggr" prefix nor is imported.
        /// </summary>
        public static bool HasManualCreatedAggregate(this StorageSystem system, bool isAggrAutoBuild)
        {
            if (!system.HasAggregatesDefined())
                return false;
            else
            {
                if (!isAggrAutoBuild)
                    return true;
                else
                {
                    bool hasManualAggr = false;
                    // The lambda only ever sets the flag to true, so one manual aggregate on any
                    // controller decides the result.
                    Action<Controller> hasManualAggregate = (Controller c) =>
                    {
                        if (c.Aggregates != null && c.Aggregates.Count > 0)
                        {
                            if (c.Aggregates.ToList().Where(a => !a.Name.StartsWith("auto_aggr") && !a.IsImported).Count() > 0)
                                hasManualAggr = true;
                        }
                    };

                    system.Controllers.ToList().ForEach(c =>
                        {
                            hasManualAggregate(c);
                        });
                    return hasManualAggr;
                }

            }
        }

        /// <summary>
        /// Iterates over ToList copies of the controllers and their aggregates rather than the live
        /// collections while calling Delete. Imported aggregates are kept even when they carry the
        /// prefix.
        /// </summary>
        public static void RemoveAutoBuildAggrOnly(this StorageSystem system)
        {
            system.Controllers.ToList().ForEach(c =>
                {
                    c.Aggregates.ToList().ForEach(a =>
                        {
                            if (a.Name.StartsWith("auto_aggr") && !a.IsImported)
                            {
                                a.Delete();
                            }
                        });
                });
        }
    }

    public class RecordedAggrDriveInfo
    {
        /// <summary>
        /// DriveSummary comes from the first drive alone and stays null when the aggregate has no
        /// drives.
        /// </summary>
        public RecordedAggrDriveInfo(Aggregate aggr)
        {
            Aggregate = aggr;
            if (aggr.Drives != null && aggr.Drives.Count > 0)
            {
                DriveSummary = aggr.Drives.First().PhysicalModelIfKnown.GetCapacitySummary();
            }
            NumberOfDrives = aggr.Drives != null ? aggr.Drives.Count : 0;
        }

        public Aggregate Aggregate { get; set; }

        public CommonMath.DriveSummary DriveSummary { get; set; }

        public int NumberOfDrives { get; set; }
    }
}
