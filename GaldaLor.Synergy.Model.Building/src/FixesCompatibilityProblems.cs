/*
 * Gives an imported storage system that has no bound platform one chosen from the data manager.
 * The platform model is looked up by imported model name, by whether there is more than one
 * controller, and by whether an IO expansion module is present. The imported OS version is then
 * matched exactly or, failing that, by stepping down through lower versions. When a lower version
 * is used, a warning text is added to a list that WarningMessages exposes, so callers run
 * FixEverything first and read the warnings afterwards; the list lives on the instance and grows
 * across calls.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.Data;
using GaldaLor.Synergy.Model.Things;

namespace GaldaLor.Synergy.Model.Building
{
    public class FixesCompatibilityProblems
    {
        private DM dataManager;
        private StorageSystem storageSystem;
        private List<String> messages = new List<string>();

        /// <summary>
        /// Sets the shared fields that the private helpers read, so it must run before any of them;
        /// systems that already have a bound platform are left untouched.
        /// </summary>
        public void FixEverything(StorageSystem storageSystem)
        {
            dataManager = LazyDataManagerLoader.DataManager;
            this.storageSystem = storageSystem;

            AssignBoundPlatformIfNull();
        }

        private void AssignBoundPlatformIfNull()
        {
            if (storageSystem.BoundPlatformIfKnown == null)
            {
                var boundPlatform = GetDMBoundPlatformOS();
                if (boundPlatform == null) { return; }
                storageSystem.BoundPlatformIfKnown = boundPlatform;
                // The system's recorded OS version is overwritten with the version actually
                // chosen, which may be lower than the imported one.
                storageSystem.ImportedOperatingSystemVersion = boundPlatform.Version;
            }
        }

        public IEnumerable<string> WarningMessages()
        {
            return messages.AsEnumerable();
        }

        private DM.BoundPlatformOSRow GetDMBoundPlatformOS()
        {
            var model = LazyDataManagerLoader.DataManager.PlatformModel.FindModelConsideringWhetherSystemIsClustered(storageSystem.ImportedModel, storageSystem.Controllers.Count > 1, storageSystem.HasIOExpansionModule);
            // No matching model, or a model with no versioned rows, yields null.
            if (model == null || model.VersionedSelves.Count == 0) { return null; }

            String osVersion = storageSystem.ImportedOperatingSystemVersion;
            // An exact key match on the imported version string is used directly and records no
            // warning.
            if (model.VersionedSelves.ContainsKey(osVersion))
            {
                return model.VersionedSelves[osVersion];
            }
            return GetDMBoundPlatformOSByOtherVersion(osVersion, model.VersionedSelves);
        }

        private DM.BoundPlatformOSRow GetDMBoundPlatformOSByOtherVersion(string wantedVersion, Dictionary<string, DM.BoundPlatformOSRow> versionSelves)
        {
            OntapVersion ontapVersion = OntapVersion.FromVersionString(wantedVersion);
            int major = ontapVersion.Epic;
            int minor = ontapVersion.Major;
            int build = ontapVersion.Minor;
            int revision = ontapVersion.Point;

            // An all-zero parse result is treated as an invalid version string and ends the search
            // with null.
            if (major == 0 && minor == 0 && build == 0 && revision == 0)
            {
                //not a valid DataONTAP version
                return null;
            }

            return FindDMBoundPlatformOSByLowerVersion(versionSelves, major, minor, build, revision);
        }

        private DM.BoundPlatformOSRow FindDMBoundPlatformOSByLowerVersion(Dictionary<string, DM.BoundPlatformOSRow> versionSelves, int major, int minor, int build, int revision)
        {
            return GetModelByLowerVersion(versionSelves, major, minor, build, revision);
        }

        private DM.BoundPlatformOSRow GetModelByLowerVersion(Dictionary<string, DM.BoundPlatformOSRow> versionSelves, int major, int minor, int build, int revision)
        {
            // The walk stops once minor, build and revision have all been stepped down to -1 and
            // major has been reset to 0, so it never moves to a lower major version.
            if (major <= 0 && minor == -1 && build == -1 && revision == -1) { return null; }

            OntapVersion tempVersion = new OntapVersion(major, minor < 0 ? 0 : minor, build < 0 ? 0 : build, revision < 0 ? 0 : revision, string.Empty);
            DM.BoundPlatformOSRow foundModel = GetModelByVersion(versionSelves, tempVersion.ToString()); //get the assigned model based on the version.

            if (foundModel == null)
            {
                //There NO EXACT MODEL MATCH!  using the lower version
                if (revision > -1) { revision--; }
                else if (build > -1) { build--; }
                else if (minor > -1) { minor--; }
                else { major = 0; }

                // Before recursing, the code decrements the lowest field that is still above -1
                // (revision, then build, then minor); once all three reach -1, major is set to 0,
                // which triggers the stop condition.
                foundModel = GetModelByLowerVersion(versionSelves, major, minor, build, revision); //proceed for lower versions as well
                if (foundModel != null)
                {
                    // The warning quotes the system's imported version, which still holds the
                    // original value here because AssignBoundPlatformIfNull overwrites it only
                    // after the search returns.
                    if (GetModelByVersion(versionSelves, new OntapVersion(major, minor < 0 ? 0 : minor, build < 0 ? 0 : build, revision < 0 ? 0 : revision, string.Empty).ToString()) != null)
                    {
                        messages.Add("Model " + storageSystem.ImportedModel + " version is automatically adjusted from "
                            + storageSystem.ImportedOperatingSystemVersion + " to " + foundModel.Version);
                    }
                    return foundModel; //> if version is updated then show a warning
                }
            }
            return foundModel;
        }

        private DM.BoundPlatformOSRow GetModelByVersion(Dictionary<string, DM.BoundPlatformOSRow> versionSelves, string newVersion)
        {
            // The ContainsKey check guards the dictionary indexer, which would throw for a missing
            // key.
            if (versionSelves.ContainsKey(newVersion))
            {
                return versionSelves[newVersion];
            }
            return null;
        }
    }
}
