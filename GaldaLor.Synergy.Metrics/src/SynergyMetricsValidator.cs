/*
 * Decides whether the current user may keep using the application, based on the last saved server
 * reply. ValidateMetrics can post the metrics log first, which saves a fresh reply file, but the
 * decision always comes from reloading that file. The reply must exist and, for an authenticated
 * user, belong to the same login; the user type, entitlements and environment data are then pushed
 * into LoginUtil. The reply is rejected for a revoked activation or a blocking entitlement, and
 * otherwise judged by its age and by timestamps kept in the Authentication settings section. Each
 * rejection shows a message and returns false.
 */
using System;
using System.Threading;
using System.Windows;
using System.Windows.Threading;
using System.Collections.Generic;
using System.Web;
using com.galdalor.pelnevan.synergy.bootstrap;
using GaldaLor.Synergy.Common;
using GaldaLor.Synergy.Common.View;
using GaldaLor.Synergy.Metrics.Properties;

namespace GaldaLor.Synergy.Metrics
{
    /// <summary>
    // DEPRECATED
    /// </summary>
    public class SynergyMetricsValidator
    {
        private static SynergyMetricsValidator instance = null;
        private static object objLock = new object();

        public static SynergyMetricsValidator Instance
        {
            get
            {
                // The lock makes the lazy creation produce a single instance across threads.
                lock (objLock)
                {
                    if (instance == null)
                    {
                        instance = new SynergyMetricsValidator();
                    }
                    return instance;
                }
            }
        }

        private SynergyMetricsValidator()
        {
        }

        /// <summary>
        // DEPRECATED
        /// </summary>
        public bool ValidateMetrics(bool postMetrics)
        {
            // Constructing the post encrypts the current log even when postMetrics is false and
            // nothing is sent.
            SynergyMetricsPost smp = new SynergyMetricsPost();

            // Keep this in place in case the response needs to be posted in the future.
            bool isPosted = (postMetrics == true) ? smp.PostData(SynergyMetricsLog.Instance) : true;

            if (isPosted)
            { 
                SynergyMetricsResponse smr = smp.Response;
                if (smr != null)
                {
                    List<String> lstRevokedKeys = smr.RevokedKeys;
                }
            }

            // Note - don't use the isPosted flag from the post. Use the default synergy response 
            //  file to determine validity.
            return CheckforValidResponse();
        }

        /// <summary>
        // DEPRECATED
        /// </summary>
        private bool CheckforValidResponse()
        {
            bool validResponse = false;

            SynergyMetricsResponse smr = SynergyMetricsResponse.CreateFromDefaultFile();
            if (smr != null)
            {
                // An unauthenticated user accepts any saved reply. An authenticated user needs a
                // login name that matches without regard to case; e.g. "USER1" matches "user1".
                if (LoginUtil.Instance.User.Authenticated == true)
                {
                    // Check if response is for the same user
                    if (StringComparer.InvariantCultureIgnoreCase.Compare(smr.LoginName, LoginUtil.Instance.User.LoginName) == 0)
                    {
                        validResponse = true;
                    }
                }
                else
                {
                    validResponse = true;
                }
            }
            // When smr is null, validResponse is false, so the next method shows the invalid-reply
            // message without using smr.
            return SetUserEntitlementsAndEnvDump(smr, validResponse);
        }

        /// <summary>
        // DEPRECATED
        /// </summary>
        private bool SetUserEntitlementsAndEnvDump(SynergyMetricsResponse synergyMetricsResponse, bool validResponse)
        {
            bool success = false;
            if (validResponse == true)
            {
                // URL-encoding turns tabs and line breaks in the dump into escapes, so the dump
                // fits in one tab-separated log record.
                SynergyMetricsLog.Instance.Log("com.galdalor.sepo.synergy.SynergyApp", (int)MetricCode.NowEnvironmentDump, 0, HttpUtility.UrlEncode(synergyMetricsResponse.EnvDump));
                // LoginUtil is updated before the activation checks, so the user type and
                // entitlements are applied even when those checks fail.
                LoginUtil.Instance.SetUserTypeAndEntitlements(synergyMetricsResponse.UserType, synergyMetricsResponse.Entitlements);
                LoginUtil.Instance.SetUserInfoFromEnvDump(synergyMetricsResponse.EnvDump);
                success = CheckActivationKeyAndEntitlements(synergyMetricsResponse);
            }
            else
            {
                success = false;
                ShowMessage(Resource.MSG_RESPONSE_INVALID, Resource.TITLE_RESPONSE_INVALID);
            }

            return success;
        }

        /// <summary>
        // DEPRECATED
        /// </summary>
        private bool CheckActivationKeyAndEntitlements(SynergyMetricsResponse synergyMetricsResponse)
        {
            bool hasValidActivation = false;

            // This status comparison is exact and case-sensitive, unlike the entitlement check
            // below.
            if (synergyMetricsResponse.StatusCode == "ERR_ACTIVATION_REVOKED")
            {
                hasValidActivation = false;
                ShowMessage(Resource.MSG_ACTIVATION_REVOKED, Resource.TITLE_ACTIVATION_REVOKED);
            }
            else
            {
                bool hasSynergyAccess = true;
                foreach (String entitlement in synergyMetricsResponse.Entitlements)
                {
                    // One "synergy_none" entitlement, in any letter case, denies access whatever
                    // the other entitlements are.
                    if (StringComparer.InvariantCultureIgnoreCase.Compare(entitlement, "synergy_none") == 0)
                    {
                        hasSynergyAccess = false;
                        break;
                    }
                }

                if (hasSynergyAccess == false)
                {
                    hasValidActivation = false;
                    ShowMessage(Resource.MSG_ACCESS_REVOKED, Resource.TITLE_ACCESS_REVOKED);
                }
                else
                {
                    // We can allow using Synergy for a few days without network access.
                    hasValidActivation = CheckTimePeriodForDeactivatingAndShowMessage(synergyMetricsResponse);
                }
            }
            return hasValidActivation;
        }

        /// <summary>
        // DEPRECATED
        /// </summary>
        private bool CheckTimePeriodForDeactivatingAndShowMessage(SynergyMetricsResponse synergyMetricsResponse)
        {
            bool canBeUsed = false;

            string msgTitle = String.Empty;
            string msgText = String.Empty;
            MessageBoxImage image = MessageBoxImage.None;
            bool storeLogin = true;

            double lastLoginTimeDiff = GetLastLoginTimeDiff();

            // This is the age of the saved reply. With the zero-tick default TimeStamp it is
            // thousands of years, so a reply without a TimeStamp lands in the over-14-days branch
            // unless an earlier branch applies.
            TimeSpan diff = DateTime.UtcNow - synergyMetricsResponse.TimeStamp;
            double minutes = diff.TotalMinutes;

            SynergySettings settings = SynergySettings.Instance;
            int timeStamp = 0;

            // A stored value is decrypted and then read with int.Parse, so a value that does not
            // decrypt to an integer throws out of this method; when the key is absent,
            // int.MaxValue is written and used.
            if(settings.GetValue("Authentication", "lastTimeStamp",null)!=null)
            {
                timeStamp = int.Parse(Crypto.Instance.DecryptIniValue(settings.GetValue("Authentication", "lastTimeStamp", null)));
            }
            else
            {
                settings.SetValue("Authentication", "lastTimeStamp", (int.MaxValue).ToString());
                settings.Save();
                timeStamp = int.MaxValue;
            }

            bool userExpired = false;
            if(settings.GetValue("Authentication","userExpired",null) != null)
            {
                // bool.Parse accepts only "true" or "false", in any case, and throws on anything
                // else.
                userExpired = bool.Parse(settings.GetValue("Authentication", "userExpired", null));
            }
            else
            {
               settings.SetValue("Authentication", "userExpired", "false");
               settings.Save();
               userExpired = false;
            }

            double metricsPostTime = TimeUtil.GetUnixTime();

            // Branch order matters: the userExpired flag and a current time below lastTimeStamp
            // are checked before the reply's age. While the flag stays true, this method rejects
            // even a fresh reply.
            if (userExpired || metricsPostTime < timeStamp)
            {
                canBeUsed = false;
                msgTitle = Resource.TITLE_TIME_INCORRECT;
                msgText = Resource.MSG_TIME_INCORRECT;
                image = MessageBoxImage.Error;
                storeLogin = false;
                // This branch clears the saved user name and password, turns off credential
                // saving, calls SetSessionCookie with no argument and empties the reply file, so
                // the next CreateFromDefaultFile returns null.
                settings.SetValue("Authentication", "lastTimeStamp",Crypto.Instance.EncryptIniValue((int.MaxValue).ToString()));
                settings.SetValue("Authentication", "strPassword", string.Empty);
                settings.SetValue("Authentication", "strUsername", string.Empty);
                settings.SetValue("Authentication", "bSaveCredentials", "false");

                LoginUtil.Instance.User.SetSessionCookie();
                SynergyMetricsResponse.DeleteDefaultFile();
            }
            else if (minutes < -180.0)
            {
                // Reached when minutes is below -180, meaning the reply's TimeStamp is more than
                // three hours ahead of this machine's UTC clock; e.g. a stamp four hours ahead
                // gives -240.
                canBeUsed = false;
                msgTitle = Resource.TITLE_TIME_INCORRECT;
                msgText = Resource.MSG_TIME_INCORRECT;
                image = MessageBoxImage.Error;
                storeLogin = false;
            }
            else if (diff.TotalDays > 14.0)
            {
                // storeLogin stays true here, so the block after the branches stores
                // lastLoginTimeDiff again together with a fresh lastTimeStamp.
                lastLoginTimeDiff = minutes;
                settings.SetValue("Authentication", "lastLoginTimeDiff", Crypto.Instance.EncryptIniValue(lastLoginTimeDiff.ToString()));
                settings.SetValue("Authentication", "userExpired", "true");
                canBeUsed = false;
                msgTitle = Resource.TITLE_SYNERGY_DISABLED;
                msgText = Resource.MSG_SYNERGY_DISABLED;
                image = MessageBoxImage.Error;
            }
            else if (diff.TotalDays > 11.0)
            {
                // The ranges are: more than 14 days disables, more than 11 up to 14 warns harshly,
                // more than 7 up to 11 warns mildly, and 7 days or less passes silently; e.g. a
                // 12-day-old reply is usable with the harsh warning.
                canBeUsed = true;
                msgTitle = Resource.TITLE_WARNING;
                msgText = Resource.MSG_HARSH_WARNING;
                image = MessageBoxImage.Warning;
            }
            else if (diff.TotalDays > 7.0)
            {
                canBeUsed = true;
                msgTitle = Resource.TITLE_WARNING;
                msgText = Resource.MSG_MILD_WARNING;
                image = MessageBoxImage.Warning;
            }
            else
            {
                canBeUsed = true;
            }

            if (storeLogin)
            {
                // lastTimeStamp is set to the current Unix time only on branches that keep
                // storeLogin true; the first branch above compares against this stored value next
                // time.
                lastLoginTimeDiff = minutes;
                settings.SetValue("Authentication", "lastLoginTimeDiff", Crypto.Instance.EncryptIniValue(lastLoginTimeDiff.ToString()));
                settings.SetValue("Authentication", "lastTimeStamp", Crypto.Instance.EncryptIniValue(TimeUtil.GetUnixTime().ToString()));
            }

            // A box is shown only when a branch set both title and text; the plain usable case
            // shows nothing.
            if ((String.IsNullOrEmpty(msgTitle) == false) && (String.IsNullOrEmpty(msgText) == false))
            {
                // Dispatched invoke for the message keeps it from stealing focus from the Synergy main window
                Application.Current.Dispatcher.Invoke(
                    DispatcherPriority.Send,
                    new Action(
                        () =>
                        {
								// Invoke at Send priority runs on the UI thread and waits, so this
								// method returns only after the box is closed; ParentWindow is the
								// box's owner.
								MessageBox.Show(ParentWindow, msgText, msgTitle, MessageBoxButton.OK, image);                            

                            return;
                        }
                    )
                );
                
            }
            return canBeUsed;
        }

        /// <summary>
        // DEPRECATED
        /// </summary>
        private void ShowMessage(String message, String title)
        {
            // Show separate modal window that is under the Synergy main window
            Thread staThread = new Thread(
                new ThreadStart(
                    () =>
                    {
                        // The window runs on its own thread with its own dispatcher.
                        // Dispatcher.Run pumps messages until the Closed handler shuts that
                        // dispatcher down, which ends the thread.
                        HtmlMessageBoxView mbView = new HtmlMessageBoxView(message, title);
                        mbView.Show();

                        mbView.Closed += (sender, e) =>
                        {
                            // UI thread
                            mbView.Dispatcher.InvokeShutdown();
                            // Thread exits.
                        };

                        Dispatcher.Run();  // UI thread run loop
                    }
                )
            );
            // WPF windows need an STA thread. IsBackground keeps this thread from holding the
            // process open, and Join blocks the caller until the window is closed.
            staThread.SetApartmentState(ApartmentState.STA);
            staThread.IsBackground = true;
            staThread.Start();
            staThread.Join();
        }
       
        private double GetLastLoginTimeDiff()
        {
            // When LoginUtil asks for a reset, the stored value is ignored and 0 is returned.
            if (LoginUtil.Instance.ResetLastLoginTimeDiff == true)
            {
                return 0.0;
            }

            SynergySettings settings = SynergySettings.Instance;
            String sLastLoginTimeDiff = settings.GetValue("Authentication", "lastLoginTimeDiff", String.Empty);
            if (sLastLoginTimeDiff.Length > 0)
            {
                // A value that fails to decrypt (null) or fails to parse falls back to 0.0.
                sLastLoginTimeDiff = Crypto.Instance.DecryptIniValue(sLastLoginTimeDiff);
                if (sLastLoginTimeDiff == null)
                {
                    sLastLoginTimeDiff = String.Empty;
                }
            }
            double lastLoginTimeDiff = 0.0;
            if (sLastLoginTimeDiff.Length > 0)
            {
                Double.TryParse(sLastLoginTimeDiff, out lastLoginTimeDiff);
            }
            return lastLoginTimeDiff;
        }

        #region Properties

        /// <summary>
        /// Owner window for the message boxes in CheckTimePeriodForDeactivatingAndShowMessage; the
        /// HtmlMessageBoxView path does not use it.
        /// </summary>
        private Window parentWindow = null;
        /// <summary>
        // DEPRECATED
        /// </summary>
        public Window ParentWindow
        {
            get { return parentWindow; }
            set { parentWindow = value; }
        }

        #endregion
    }
}
