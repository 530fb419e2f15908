/*
 * Gives the application one shared settings object, built on the SettingsFile base with the file
 * name SynergySettings.xml, and defines constants for its section names. Instance creates the
 * object lazily under a lock. The three mode tests each read the runMode key of the Authentication
 * section through GetAuthenticationServerMode and compare it with one fixed word.
 */
using System;

namespace GaldaLor.Synergy.Common
{
    /// <summary>
    /// Settings file for Synergy 
    /// </summary>
    public class SynergySettings : SettingsFile
    {
        /// <summary>
        /// The section for general settings
        /// </summary>
        public const string PublicSection = "Public";

        /// <summary>
        /// The section for Startup settings
        /// </summary>
        public const string StartUpSection = "Startup";

        /// <summary>
        /// The section for My Portfolio settings
        /// </summary>
        public const string MyPortfolioSection = "MyPortfolio";

        /// <summary>
        /// The section for Metrics settings
        /// </summary>
        public const string MetricsSection = "Metrics";

        /// <summary>
        /// The section for Licensing settings
        /// </summary>
        public const string LicensingSection = "Licensing";

        /// <summary>
        /// The section for Auto Complete settings
        /// </summary>
        public const string AutoCompleteSection = "AutoComplete";

        /// <summary>
        /// The section for Authentication settings
        /// </summary>
        public const string AuthenticationSection = "Authentication";

        /// <summary>
        /// The section for CommandBar settings
        /// </summary>
        public const string CommandBarSection = "CommandBar";

        /// <summary>
        /// The section for Message Of The Day settings
        /// </summary>
        public const string MOTDSection = "MessageOfTheDay";

        /// <summary>
        /// The file name
        /// </summary>
        private const string SynergyFilename = "SynergySettings.xml";

        /// <summary>
        /// Default constructor
        /// </summary>
        private SynergySettings()
            : base(SynergyFilename, true)
        {
        }

        /// <summary>
        /// Static instance of the class
        /// </summary>
        private static SynergySettings instance = null;

        /// <summary>
        /// Object for locking
        /// </summary>
        private static object objLock = new Object();

        /// <summary>
        /// Gets an instance of the object
        /// </summary>
        public static SynergySettings Instance
        {
            // Every read takes the lock, even after creation, so two threads racing on the first
            // call cannot each build an instance and have one of them lost.
            get
            {
                // Lock on the object
                lock (objLock)
                {
                    // Check if the instance is null
                    if (instance == null)
                    {
                        // The private constructor makes this the only place an instance is
                        // created.
                        instance = new SynergySettings();
                    }
                }

                return instance;
            }
        }

        /// <summary>
        /// Test if this is a staging application
        /// </summary>
        /// <returns>If yes it returns true else it returns false</returns>
        public bool IsStaging()
        {
            bool result = false;

            // Get the authentication server mode
            string serverMode = GetAuthenticationServerMode();
            // The literal is the receiver, so a null mode yields false instead of throwing; the
            // comparison is ordinal and case-sensitive, so Staging does not match.
            if ("staging".Equals(serverMode))
            {
                result = true;
            }
            return result;
        }

        /// <summary>
        /// Test if this is a test application
        /// </summary>
        /// <returns>If yes it returns true else it returns false</returns>
        public bool IsTest()
        {
            bool result = false;

            // Get the authentication server mode
            string serverMode = GetAuthenticationServerMode();
            // Only the exact word prodtest counts. Nothing is cached here, so each call reads the
            // mode again through GetAuthenticationServerMode.
            if ("prodtest".Equals(serverMode))
            {
                result = true;
            }
            return result;
        }

        /// <summary>
        /// Test if this is a production application
        /// </summary>
        /// <returns>If yes it returns true else it returns false</returns>
        public bool IsProduction()
        {
            bool result = false;

            // Get the authentication server mode
            string serverMode = GetAuthenticationServerMode();
            // The three tests are mutually exclusive, and a mode matching none of them, such as
            // dev, makes all three return false.
            if ("production".Equals(serverMode))
            {
                result = true;
            }
            return result;
        }

        /// <summary>
        /// Get the authentication server mode for the default user
        /// </summary>
        /// <returns>the server mode</returns>
        public string GetAuthenticationServerMode()
        {
            // The section and key names are fixed, and the third argument, production, is the same
            // word IsProduction compares against.
            return GetValue(AuthenticationSection, "runMode", "production");
        }
    }
}
