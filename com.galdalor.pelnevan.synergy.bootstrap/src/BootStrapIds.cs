/*
 * Holds shared identifier constants: module name strings built on one namespace prefix, metric
 * codes for start and exit, and numeric codes for an unhandled exception and for login success or
 * failure.
 */
using System;

namespace com.galdalor.pelnevan.synergy.bootstrap
{
    public class BootStrapIds
    {
        // Module IDs
        public const string ID_SEPO_PREFIX = "com.galdalor.sepo.synergy.";
        public const string ID_SYNERGY_APP = "com.galdalor.sepo.synergy.SynergyApp";

        // Metric IDs
        public const int ID_METRIC_CODE_NONE = 0;
        public const int ID_METRIC_SYNERGY_START = 1;
        public const int ID_METRIC_SYNERGY_EXIT = 2;

        // Exception IDs
        public const int ID_UNHANDLED_EXCEPTION = 8;
        public const int ID_SSOLoginSuccessful = 120;
        public const int ID_SSOLoginFailure = 121;
    }
}
