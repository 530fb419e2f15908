/*
 * Static helpers that read the shared LoginUtil.Instance login state: one maps its login context
 * to a FrameworkContext, and the other returns the logged-in user's full name.
 */
using GaldaLor.Synergy.Common;
using GaldaLor.Synergy.Plugin.Interfaces;

namespace GaldaLor.Synergy.MyPortfolio.Interface.Utility
{
    public static class FrameworkContextTools
    {
        #region Public Members

        public static FrameworkContext GetFrameworkContext()
        {
            switch (LoginUtil.Instance.Context)
            {
                case LoginUtil.LoginContext.Collaboration:
                    return FrameworkContext.Collaboration;
                case LoginUtil.LoginContext.Multidisk:
                    return FrameworkContext.Multidisk;
                // Any LoginContext value other than Collaboration or Multidisk falls back to
                // Standalone.
                default:
                    return FrameworkContext.Standalone;
            }
        }

        public static string GetUserName()
        {
            return LoginUtil.Instance.User.FullName;
        }

        #endregion Public Members
    }
}
