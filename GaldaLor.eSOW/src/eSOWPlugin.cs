/*
 * Registers the statement-of-work add-in with the host by overriding SynergyPlugin's query
 * methods: identity, display name, main form type, banner category, icons, licensing details and
 * whether it starts on its own. Most answers are fixed values. The name comes from Library.Common,
 * and auto-start depends on a selected SES file path that is read once, when the plugin object is
 * created. Enabled, visible and runnable all share one entitlement check, so changing that check
 * changes all three together.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using com.galdalor.pelnevan.synergy.pluginAPI;
using com.galdalor.pelnevan.synergy.common;
using Microsoft.Win32;
using GaldaLor.eSOW.Library;



namespace GaldaLor.eSOW
{
    public class eSOWplugin : SynergyPlugin
    {
        #region "================================ Plugin Properties ================================"
        // The plugin ID string
        private string strPluginId = "com.galdalor.ngs.ServicesEngagementStudio";
        // The plugin name string
        private string strPluginName = GaldaLor.eSOW.Library.Common.ProjectNameWithoutVersion;
        /// <summary>
        /// As a field initializer, the path is read once per plugin instance, so a selection made
        /// later does not change isPluginAutoStarted.
        /// </summary>
        private String strSeleSESFilePath = Library.Common.GetSelectedSESFilePath();
        #endregion

        #region "=============== Methods to retrieve plugin properties when the plugin is launched ==============="
        // This function allows the plugin to register a unique name
        public override string getPluginId()
        {
            return strPluginId;
        }

        // This function allows the plugin to register a name for Synergy
        public override string getPluginName()
        {
            return strPluginName;
        }

        // This function allows the plugin to register the Main UI
        public override System.Type getFormType()
        {
            // The host receives the MainForm type rather than an instance of it.
            return typeof(GaldaLor.eSOW.MainForm);
        }

        // This function allows the plugin to register the category that will be displayed in the Plugin Banner.
        public override SynergyPluginCategory getCommandLinkCategory()
        {
            return SynergyPluginCategory.ODE;
        }

        // This function place a link to the plugin on the Plugin Banner.
        public override Bitmap getCommandLinkBitmap()
        {
            return GaldaLor.eSOW.Properties.Resources.dollaricon2;
        }

        // This function place a menu item on the ["Plugins"] menu.
        public override Bitmap getMenuItemBitmap()
        {
            return GaldaLor.eSOW.Properties.Resources.dollaricon_short;
        }
        // This function registers a globally unique identifier (GUID)
        public override string getLicensingGUID()
        {
            return "{00000000-0000-0000-0000-000000000000}";
        }
        // This function registers that the plugin is licenced "invoked when the plugin is launched"
        public override bool isPluginLicensed()
        {
            // Returns true unconditionally; the per-user checks are in the entitlement region
            // below.
            return true;
        }
        public override string getLicensingId()
        {
            return "6";
        }
        public override string getLicensingName()
        {
            return strPluginName;
        }
        public override string getLicensingFeatures()
        {
            /*
             * The construct for these entries is:
             * <cli-option-index>:<uattr-value>:<string-identifier>;...
             * 
             * All three fields used together SHOULD provide you with a unique identifier.
             * 
             * <cli-option-index> : This is used for command line processing.  Every hard coded option gets its own number.
             * <uattr-value> : This value uniquely identifies the hard-coded option. (handled by a switch statement)
             * <string-identifier> : This is the descripter for the option. (displayed to the user)
             */

            return "0:1:Internal;" +
                   "0:2:Partner";
        }
        public override bool isPluginAutoStarted()
        {
            // The plugin auto-starts only when the selected SES file path is not the empty string.
            if (strSeleSESFilePath != "")
            { return true; }
            else
            { return false; }
        }
        #endregion

        #region "================================ Entitlements ================================"
        /// <summary>
        /// Returns true when a valid license key exists; otherwise it returns the result of the
        /// synergy_ses entitlement check. For example, no key with the entitlement present gives
        /// true, and no key without the entitlement gives false.
        /// </summary>
        private bool hasValidEntitlement()
        {
            bool boolLiceneFlag = hasValidLicenseKey();
            // Both checks run on every call, even when the license key alone would decide the
            // result.
            bool boolEnttFlag = isEntitlementValid("synergy_ses");
            if (!boolLiceneFlag)
            {
                return boolEnttFlag;
            }
            else
            {
                return true;
            }
        }

        // This function will either enable or disable the plugin based on the license it is given
        public override bool isPluginEnabled(LoginUtil.UserType userType)
        {
            return hasValidEntitlement();
        }
        // This function will either hide or reveal the plugin based on the license it is given
        public override bool isPluginVisible(LoginUtil.UserType userType)
        {
            return hasValidEntitlement();
        }
        // This function will either make the plugin runnable or not runnable based on the license it is given
        public override bool isPluginRunnable(LoginUtil.UserType userType)
        {
            return hasValidEntitlement();
        }
        #endregion

    }
}
