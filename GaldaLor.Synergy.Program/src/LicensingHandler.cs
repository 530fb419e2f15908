/*
 * Lazily created singleton that signs the user in through the login utility. It then has the
 * metrics validator post metrics and check entitlements, passing on a parent window for any dialog
 * the validator raises. ParentWindow must be set before PostMetricsAndGetEntitlements is called.
 */
using System.Windows;
using GaldaLor.Synergy.Common;
using GaldaLor.Synergy.Metrics;

namespace GaldaLor.Synergy.Program
{
    public class LicensingHandler
    {
        private static object objLock = new object();
        private static LicensingHandler instance = null;

        public static LicensingHandler Instance
        {
            get
            {
                // Every access takes the lock, so two threads never create two instances.
                lock (objLock)
                {
                    if (instance == null)
                    {
                        instance = new LicensingHandler();
                    }
                    return instance;
                }
            }
        }
   
        private LicensingHandler()
        {
        }

        public void Login(bool skipNetworkCheck)
        {
            LoginUtil loginUtil = LoginUtil.Instance;
            loginUtil.GetContextAndLogin(skipNetworkCheck);

            // If the user has an invalid password, delete the stored metrics response file.
            if (loginUtil.User.InvalidPassword)
            {
                // A wrong stored password clears the saved metrics response file.
                SynergyMetricsResponse.DeleteDefaultFile();
            }
        }
  
        public bool PostMetricsAndGetEntitlements()
        {
            bool userIsAuthenticated = LoginUtil.Instance.User.Authenticated;
            SynergyMetricsValidator synergyMetricsValidator = SynergyMetricsValidator.Instance;
            synergyMetricsValidator.ParentWindow = this.ParentWindow;
            // Validation is told whether the user is authenticated, and its result decides whether
            // startup continues.
            return synergyMetricsValidator.ValidateMetrics(userIsAuthenticated);
        }

        public Window ParentWindow { get; set; }
    }
}
