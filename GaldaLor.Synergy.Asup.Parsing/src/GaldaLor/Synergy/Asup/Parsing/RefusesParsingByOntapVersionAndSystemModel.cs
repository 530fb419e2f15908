/*
 * Refuses a report whose identity details (asup_info keys, or those rebuilt from SYSCONFIG-A) name
 * a system the import cannot take: a model that could not be read (the "unknown_" fallback of
 * BuildsSyntheticAsupInfoSection) or an ONTAP version outside those supported for adjusting
 * existing systems (OntapVersion). A key that is absent is not checked.
 */
using System;
using System.Collections.Generic;
using GaldaLor.Synergy.CommonMath;

namespace GaldaLor.Synergy.Asup.Parsing
{
    public class RefusesParsingByOntapVersionAndSystemModel
    {
        private readonly AsupParsingMessenger messenger;
        private readonly IDictionary<string, string> asupInfo;

        public RefusesParsingByOntapVersionAndSystemModel(AsupParsingMessenger messenger, IDictionary<string, string> asupInfo)
        {
            this.messenger = messenger;
            this.asupInfo = asupInfo;
        }

        public void Check()
        {
            string model, version;
            if (asupInfo.TryGetValue("sys_model", out model) && model.StartsWith("unknown_"))
            {
                throw messenger.MakeRefusalException("system model could not be determined ({0})", model);
            }
            if (asupInfo.TryGetValue("sys_version", out version) && !IsSupported(version))
            {
                throw messenger.MakeRefusalException("ONTAP version not supported ({0})", version);
            }
        }

        private static bool IsSupported(string version)
        {
            try
            {
                return OntapVersion.FromVersionString(version).IsSupportedForAdjustingExistingSystems();
            }
            catch (ArgumentException)
            {
                return false;
            }
        }
    }
}
