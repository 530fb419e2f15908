/*
 * Signs a user into a single sign-on portal and works out what that user may do, keeping the
 * shared state in a lazily created single instance. Login() takes credentials from encrypted
 * settings or from a dialog run on its own STA thread. It posts them through Login(user, password,
 * ...), which reads the outcome from the cookies of a 302 response. DetectContext probes an
 * internal URL and then an external one. GetEnvDumpAndUserType fetches the session's header dump,
 * keeps whitelisted keys and classifies the user. SetUserTypeAndEntitlements fills
 * User.CurrentUser's dated entitlements, and GetEntitlementState evaluates them using the
 * poisonPill flag and the required base entitlement.
 */
using System;
using System.Net;
using System.Text;
using GaldaLor.Synergy.BootStrap;
using Crypto = com.galdalor.pelnevan.synergy.bootstrap.Crypto;
using InternetUtil = com.galdalor.pelnevan.synergy.common.InternetUtil;

using GaldaLor.Synergy.Core;
using GaldaLor.Synergy.Core.Interfaces;
using GaldaLor.Synergy.Core.ViewModelSupport;
using GaldaLor.Synergy.Common.Model;
using System.Windows;
using GaldaLor.Synergy.Common.ViewModel;
using GaldaLor.Synergy.Common.View;
using GaldaLor.Synergy.Common.Utility;
using System.Threading;
using GaldaLor.Synergy.Resources;
using System.Windows.Input;
using System.Management;
using System.Collections.Generic;

namespace GaldaLor.Synergy.Common
{
    /// <summary>
    /// Holds the process-wide sign-in state: the detected network context and the poison flag. User
    /// data itself lives in User.CurrentUser, and the private constructor leaves Instance as the
    /// only way to reach an object.
    /// </summary>
    public class LoginUtil
    {
        #region NOW Access Variables
        // ****************************************************************************
        private const string strLoginHostDev = "loginstage.galdalor.example";
        private const string strLoginHostProd = "login.galdalor.example";
        private const string strLoginPath = "galdalor_action.html";
        private const string strTargetHostDev = "now-tst.corp.galdalor.example";
        private const string strTargetHostProd = "now.galdalor.example";
        private const string strTargetPath = "willows/elproxy";
        /// <summary>
        /// Cookie value the portal returns for a failed or logged-out session; it is also written
        /// into the browser control to force a logged-out state.
        /// </summary>
        private const string strCookieNameLogoutValue = "loggedoutcontinue";
        private const string strCookieUrl = @"http://now.galdalor.example";
        private const string strCookieDataName = "ObSSOCookie";
        private const string strCookieLoginFormName = "ObFormLoginCookie";
        private const string strCookieDoneValue = "done";
        private const string strFieldUserName = "user";
        private const string strFieldPassword = "password";
        /// <summary>
        /// Appended after the two credential fields in the POST body, ending with an empty
        /// postpreservationdata field.
        /// </summary>
        private const string strExtraData = "action=login&postpreservationdata=";

        /// <summary>
        /// Pages whose text lists the session's HTTP_ header values line by line; GetEnvDump picks
        /// the staging one when settings report staging.
        /// </summary>
        private const string strEnvDumpUrl = @"https://now.galdalor.example/NOW/main/envdump.cgi";
        private const string strStagingEnvDumpUrl = @"https://now-tst.corp.galdalor.example/NOW/main/envdump.cgi";
        /// <summary>
        /// Context probes: a non-empty answer from the first means Internal, from the second
        /// External; DetectContext asks them in that order.
        /// </summary>
        private const string strUrlInternalContext = @"http://my.galdalor.example/";
        private const string strUrlExternalContext = @"http://synergy.galdalor.example/SynergyVersion.xml";

        /// <summary>
        /// Entitlement keys are lower case because SetUserTypeAndEntitlements lowercases incoming
        /// names before adding them. Holding the poison value sets poisonPill, which turns every
        /// unexpired entitlement into Poison.
        /// </summary>
        private const string SynergyBaseValue = "synergy_base";
        private const string SynergyToolsValue = "synergy_sdsadv";
        private const string PoisonValue = "synergy_none";

        #endregion
        private LoginUtil()
        {
            // Singleton class
        }

        static LoginUtil instance = null;
        static object objLock = new object();
        /// <summary>
        /// Creates the single instance lazily under objLock, so two threads calling at once cannot
        /// each build their own; every caller gets the same object back.
        /// </summary>
        public static LoginUtil Instance
        {
            get
            {
                // critical section please.
                lock (objLock)
                {
                    if (instance == null)
                    {
                        instance = new LoginUtil();
                    }
                }
                return instance;
            }
        }

        /// <summary>
        /// Forwards to the process-wide current user, so every change made here is visible to any
        /// code reading User.CurrentUser.
        /// </summary>
        public User User
        {
            get { return User.CurrentUser; }
        }

        /// <summary>
        /// Written only by DetectContext; it stays Unknown until a probe answers, or for good when
        /// the network check is skipped.
        /// </summary>
        private LoginContext context = LoginContext.Unknown;
        public LoginContext Context
        {
            get { return context; }
        }

        /// <summary>
        /// Set by AddEntitlement when the poison entitlement is added, cleared at the start of
        /// SetUserTypeAndEntitlements, read by GetEntitlementState.
        /// </summary>
        private bool poisonPill = false;

        /// <summary>
        /// Builds the status text from three parts. Authentication is either a live login or, when
        /// not logged in, a still-valid cached base entitlement. The user type is shown only in
        /// those two cases, and the network context comes from the last DetectContext.
        /// Non-production builds also pass the authentication server mode as a fourth format
        /// argument.
        /// </summary>
        public object ContextString
        {
            get
            {
                string strUserType = string.Empty;
                string strAuth = Properties.Resource.STATUS_UNAUTHENTICATED;
                string strContext = Properties.Resource.CONTEXT_UNKNOWN;

                if (User.Authenticated)
                {
                    strAuth = Properties.Resource.STATUS_AUTHENTICATED_NOW;
                    strUserType = string.Format(Properties.Resource.FMT_USER_TYPE, User.UserTypeString);
                }
                else if (IsEntitlemntValid(SynergyBaseValue))
                {
                    strAuth = Properties.Resource.STATUS_AUTHENTICATED_CACHE;
                    strUserType = string.Format(Properties.Resource.FMT_USER_TYPE, User.UserTypeString);
                }

                if (Context == LoginContext.Internal)
                {
                    strContext = Properties.Resource.STATUS_INTERNAL;
                }
                else if (Context == LoginContext.External)
                {
                    strContext = Properties.Resource.STATUS_EXTERNAL;
                }
                if (SynergySettings.Instance.IsProduction())
                {
                    return string.Format(Properties.Resource.FMT_CONTEXT, strContext, strAuth, strUserType);
                }
                else
                {
                    return string.Format(Properties.Resource.FMT_CONTEXT_TEST, strContext, strAuth, strUserType, SynergySettings.Instance.GetAuthenticationServerMode());
                }
            }
        }
        private string LoginHost
        {
            get { return ModCommon.UseDevProxyHost ? strLoginHostDev : strLoginHostProd; }
        }

        private string LoginURL
        {
            get { return string.Format("https://{0}/{1}", LoginHost, strLoginPath); }
        }

        /// <summary>
        /// Builds the form cookie that tells the portal where to return after login, pointing at
        /// the target host and path. EscapeDataString turns the spaces, '=' and '/' into %20, %3D
        /// and %2F so the value fits in a cookie.
        /// </summary>
        private string LoginFormCookieValue
        {
            get
            {
                string targetHost = ModCommon.UseDevProxyHost ? strTargetHostDev : strTargetHostProd;
                string loginFormCookieData = String.Format("wh={0} wu=/{1} wo=1 rh=https://{0} ru=/{1}", targetHost, strTargetPath);
                return (System.Uri.EscapeDataString(loginFormCookieData));
            }
        }
        /// <summary>
        /// Set to true in Login() each time the dialog supplies new credentials, together with the
        /// stored lastTimeStamp.
        /// </summary>
        private bool resetLastLoginTimeDiff = false;
        public bool ResetLastLoginTimeDiff { get { return resetLastLoginTimeDiff; } }

        /// <summary>
        /// Pushes the user's session cookie string into the embedded browser, or, when that string
        /// is empty, a logged-out ObSSOCookie for the whole domain. The return value is whatever
        /// InternetUtil reports for setting it.
        /// </summary>
        public bool SetWebBrowserLoginCookie()
        {
            string setSessionCookie = User.SetSessionCookieString;
            if (setSessionCookie.Length <= 0)
            {
                setSessionCookie = string.Format("{0}={1}; path=/; domain=.galdalor.example", strCookieDataName, strCookieNameLogoutValue);
            }
            return (InternetUtil.Instance.SetWebBrowserControlCookie(strCookieUrl, null, setSessionCookie));
        }

        #region Pre Login
        /// <summary>
        /// Probes the network first and attempts a login only when some context answered; with
        /// skipNetworkCheck true DetectContext returns Unknown, so no login happens. The local
        /// context shadows the field, which DetectContext has already updated.
        /// </summary>
        public void GetContextAndLogin(bool skipNetworkCheck)
        {
            LoginContext context = DetectContext(skipNetworkCheck);
            if (context != LoginContext.Unknown)
            {
                Login();    // will get user info if not currently logged in
            }

            return;
        }

        /// <summary>
        /// Drives the interactive loop. Saved, decrypted credentials are tried once without a
        /// dialog; after that, or when either value is missing, the dialog is shown. The loop ends
        /// on Success or CantConnect, or returns Canceled when the dialog comes back without both
        /// fields.
        /// </summary>
        public LoginResult Login()
        {
            SynergySettings ss = SynergySettings.Instance;
            // Settings values are strings, so the flag is parsed; only "true" or "false" in any
            // letter case parse, and anything else makes bool.Parse throw.
            bool saveCredentials = bool.Parse(ss.GetValue("Authentication", "bSaveCredentials", "false"));
            string username = string.Empty;
            string password = string.Empty;
            int iLoginCount = 0;
            LoginResult result = LoginResult.Unknown;

            if (saveCredentials)
            {
                username = ss.GetValue("Authentication", "strUsername", string.Empty);
                password = ss.GetValue("Authentication", "strPassword", string.Empty);
            }

            // Saved values are encrypted in the settings file; a null from decryption counts as no
            // value, which forces the dialog on the first pass.
            if (username.Length > 0)
            {
                username = Crypto.Instance.DecryptIniValue(username);
                if (username == null)
                {
                    username = string.Empty;
                }
            }

            if (password.Length > 0)
            {
                password = Crypto.Instance.DecryptIniValue(password);
                if (password == null)
                {
                    password = string.Empty;
                }
            }

            // The iLoginCount test makes the body run at least once even though result starts as
            // Unknown; after InvalidPassword the loop repeats so the user can retry.
            while ((result != LoginResult.Success) || (iLoginCount <= 0))
            {
                // On the first pass with both saved values present the dialog is skipped; every
                // later pass shows it, pre-filled with the last attempt and an error text chosen
                // from the previous result.
                if ((username.Length <= 0) || (password.Length <= 0) || (iLoginCount > 0))
                {
                    // Get login information from the dialog box
                    string errorMessage = string.Empty;
                    if (result == LoginResult.UnknownUser)
                    {
                        errorMessage = Properties.Resource.MSG_LOGIN_INVALID_USERNAME;
                    }
                    else if (result == LoginResult.InvalidPassword)
                    {
                        errorMessage = Properties.Resource.MSG_LOGIN_INVALID_PASSWORD;
                    }

                    NowLoginViewModel viewModel = OpenLoginViewOnThread(username, password, errorMessage, saveCredentials);
                    // Both fields must be non-empty to go on; any other outcome, such as closing
                    // the dialog, is treated as cancel.
                    bool bContinue = (!string.IsNullOrEmpty(viewModel.UserName) &&
                                        !string.IsNullOrEmpty(viewModel.Password));
                    if (bContinue)
                    {
                        username = viewModel.UserName;
                        password = viewModel.Password;
                        saveCredentials = viewModel.SaveCredentials;
                        // Credentials are stored encrypted only when the user asks for it;
                        // otherwise both entries are cleared by writing null, so the next start
                        // shows the dialog again.
                        if (saveCredentials)
                        {
                            ss.SetValue("Authentication", "strUsername", Crypto.Instance.EncryptIniValue(username));
                            ss.SetValue("Authentication", "strPassword", Crypto.Instance.EncryptIniValue(password));
                        }
                        else
                        {
                            ss.SetValue("Authentication", "strUsername", null);
                            ss.SetValue("Authentication", "strPassword", null);
                        }

                        ss.SetValue("Authentication", "bSaveCredentials", saveCredentials.ToString());
                        // New credentials restart the login time record: the encrypted Unix time
                        // of this entry is saved and the expired marker is cleared.
                        resetLastLoginTimeDiff = true;
                        ss.SetValue("Authentication", "lastTimeStamp", Crypto.Instance.EncryptIniValue(TimeUtil.GetUnixTime().ToString()));
                        ss.SetValue("Authentication", "userExpired", "false");
                    }
                    else if (!bContinue)
                    {
                        // user hit cancel
                        return LoginResult.Canceled;
                    }
                }
                iLoginCount++;
                result = Login(username, password);
                // A connection or protocol failure leaves the loop at once instead of reopening
                // the dialog.
                if (result == LoginResult.CantConnect)
                {
                    break;
                }
            }
            return result;
        }


        /// <summary>
        /// Runs the dialog on its own STA thread, which WPF windows require. Join blocks the caller
        /// until OpenLoginView returns on that thread, and only then is the view model read.
        /// IsBackground keeps the thread from holding the process open.
        /// </summary>
        private NowLoginViewModel OpenLoginViewOnThread(string userName, string password, string errorMessage, bool saveCredentials)
        {
            NowLoginViewModel viewModel = null;
            Thread viewThread = new Thread(() =>
            {
                viewModel = OpenLoginView(userName, password, errorMessage, saveCredentials);
            });
            viewThread.SetApartmentState(ApartmentState.STA);
            viewThread.IsBackground = true;
            viewThread.Start();
            viewThread.Join();
            return viewModel;
        }

        /// <summary>
        /// Fills a fresh view model with the previous values and error text, binds it to the view
        /// and shows it in a DialogBox. The view model's CloseDialogBox command closes that box,
        /// and focus starts in the user name field.
        /// </summary>
        private NowLoginViewModel OpenLoginView(string userName, string password, string errorMessage, bool saveCredentials)
        {
            NowLoginViewModel viewModel = new NowLoginViewModel();

            viewModel.UserName = userName;
            viewModel.Password = password;
            viewModel.Error = errorMessage;
            viewModel.SaveCredentials = saveCredentials;

            NowLoginView view = new NowLoginView();
            view.DataContext = viewModel;

            DialogBox dialogBox = new DialogBox();

            // wire up the close event and show the view
            viewModel.CloseDialogBox = new ComposableCommand(dialogBox.Close);
            FocusManager.SetFocusedElement(view, view.txtUserName);
            dialogBox.Show(view, "GaldaLor Synergy Authentication", Icons.GaldaLorIcon, null, false);
            return viewModel;
        }
        #endregion

        #region Login
        /// <summary>
        /// Negative values are failures; Login() leaves its retry loop on CantConnect and returns
        /// Canceled itself.
        /// </summary>
        public enum LoginResult
        {
            Unknown = 0,
            Success = 1,
            Canceled = -1,
            UnknownUser = -11,
            InvalidPassword = -12,
            CantConnect = -21
        }

        /// <summary>
        /// Staging uses a fixed login form URL and its own escaped form cookie, and passes staging
        /// as true so the form cookie check is relaxed. Otherwise the host and cookie come from
        /// LoginURL and LoginFormCookieValue.
        /// </summary>
        public LoginResult Login(string username, string password)
        {
            if (SynergySettings.Instance.IsStaging())
            {
                return Login(username, password, "https://loginstage.galdalor.example/oamforms/login.html", System.Uri.EscapeDataString("wh=rwgate wu=/sso/synergy/login.html wo=2 rh=http://services-stage.galdalor.example ru=/sso/synergy/login.html"), true);
            }
            return Login(username, password, this.LoginURL, this.LoginFormCookieValue, false);
        }

        /// <summary>
        /// Posts the credentials once and reads the outcome from the cookies of a 302 response.
        /// ObSSOCookie with the logout value means InvalidPassword. ObSSOCookie with any other
        /// value, plus ObFormLoginCookie set to done or the staging flag, means Success. Any other
        /// status, an incomplete cookie set or an exception gives CantConnect.
        /// </summary>
        public LoginResult Login(string username, string password, string loginUrl, string loginFormCookieValue, bool staging)
        {
            LoginResult result = LoginResult.Unknown;
            bool bConnected = false;

            try
            {
                InternetUtil util = InternetUtil.Instance;

                // Drops any previous session first, so an attempt that does not succeed cannot
                // leave an old cookie on the user.
                User.SessionCookie = null;
                // Log out by setting session cookie value as "loggedoutcontinue"
                SetWebBrowserLoginCookie();

                // Construct HTTP POST Body
                string data = String.Format("{0}={1}&{2}={3}&{4}", strFieldUserName, System.Web.HttpUtility.UrlEncode(username),
                                               strFieldPassword, System.Web.HttpUtility.UrlEncode(password), strExtraData);
                // UrlEncode on each value keeps characters such as '&', '=' or '#' in a password
                // from splitting the fields; the body reads
                // user=…&password=…&action=login&postpreservationdata=. The content length is the
                // UTF-8 byte count, which can exceed the character count.
                byte[] requestPostData = Encoding.UTF8.GetBytes(data);
                int requestPostDataSize = requestPostData.Length;

                // Login Request
                HttpWebRequest request = util.CreateHttpPostRequest(loginUrl, requestPostDataSize);
                // Sends the form cookie for the whole domain so the portal receives the return
                // target with this login.
                request.CookieContainer.Add(new Cookie(strCookieLoginFormName, loginFormCookieValue, "/", ".galdalor.example"));

                // Get Login Response
                String responseBody = string.Empty;
                HttpWebResponse loginResponse = util.PostHttpData(request, requestPostData, ref responseBody);
                // Only 302 Found counts as reaching the portal; a null response or any other
                // status leaves bConnected false and ends in CantConnect.
                if (loginResponse != null && loginResponse.StatusCode == HttpStatusCode.Found)
                {
                    bConnected = true;
                    // W/ Valid Account
                    // The cookies within can be ObSSOCookie:done & ObFromLoginCookie:done for employees
                    // The cookies within can be ObSSOCookie:done only for non-employees
                    // W/ Invalid Account
                    // The cookies within should be ObSSOCookie:loggedoutcontinue if the account is wrong
                    bool gotLoginFormCookieSucceeded = false;
                    bool gotValidCookie = false;
                    bool bLoginError = false;
                    foreach (Cookie cookie in loginResponse.Cookies)
                    {
                        // Names and values are compared case-insensitively. A logout value stops
                        // the scan at once, so cookies after it are not read.
                        if (StringComparer.InvariantCultureIgnoreCase.Compare(cookie.Name, strCookieDataName) == 0)
                        {
                            gotValidCookie = true;
                            if (StringComparer.InvariantCultureIgnoreCase.Compare(cookie.Value, strCookieNameLogoutValue) == 0)
                            {
                                // log in error
                                bLoginError = true;
                                break;
                            }
                            else
                            {
                                // Kept only if the attempt ends in Success; the CantConnect path
                                // below clears it again.
                                User.SessionCookie = cookie;
                            }
                        }
                        else if (StringComparer.InvariantCultureIgnoreCase.Compare(cookie.Name, strCookieLoginFormName) == 0)
                        {
                            if (StringComparer.InvariantCultureIgnoreCase.Compare(cookie.Value, strCookieDoneValue) == 0)
                            {
                                gotLoginFormCookieSucceeded = true;
                            }
                        }
                    }

                    // The failed name is kept in BadLoginName and sent with the computer id as a
                    // CredentialsInvalid metric.
                    if (bLoginError)
                    {
                        result = LoginResult.InvalidPassword;
                        User.InvalidPassword = true;
                        User.SessionCookie = null;
                        User.BadLoginName = username;
                        User.LoginName = string.Empty;
                        string metricData = String.Format("{0},{1}", User.BadLoginName, SystemInfo.Instance.ComputerIdForSSO);
                        FrameworkUtil.Instance.Framework.LogMetrics(ModCommon.IdSynergyApp, (int)SepoMetric.CredentialsInvalid, 0, metricData);
                    }
                    else
                    {
                        User.InvalidPassword = false;
                        // Example: a response carrying only a non-logout ObSSOCookie gives
                        // gotValidCookie true and gotLoginFormCookieSucceeded false, so it
                        // succeeds only when staging is true; otherwise it drops to CantConnect.
                        bool bSucceeded = gotValidCookie && (gotLoginFormCookieSucceeded || staging);

                        if (bSucceeded)
                        {
                            result = LoginResult.Success;
                            User.LoginName = username;
                            User.BadLoginName = string.Empty;
                            string metricData = String.Format("{0},{1}", User.LoginName, SystemInfo.Instance.ComputerIdForSSO);
                            FrameworkUtil.Instance.Framework.LogMetrics(ModCommon.IdSynergyApp, (int)SepoMetric.SuccessfulLogin, 0, metricData);
                            // Writes the new session into the browser control only after the login
                            // name has been recorded.
                            SetWebBrowserLoginCookie();
                        }
                        else
                        {
                            // still waiting for "ObFormLoginCookie: done"
                            bConnected = false;
                        }
                    }
                }
            }
            catch
            { // catch all exceptions so that we don't kill app.
                bConnected = false;
            }

            // Shared failure path for a non-302 response, an incomplete cookie set and exceptions:
            // all login fields are reset, so nothing from a half-finished attempt remains on the
            // user.
            if (!bConnected)
            {
                result = LoginResult.CantConnect;
                User.InvalidPassword = false;
                User.LoginName = string.Empty;
                User.BadLoginName = string.Empty;
                User.SessionCookie = null;
            }

            return result;
        }
        #endregion

        #region Login Context
        /// <summary>
        /// Partner is another name of External. DetectContext yields Unknown, Internal or External;
        /// Collaboration and Multidisk are the contexts that My Portfolio maps to a tool's
        /// framework context of the same name.
        /// </summary>
        public enum LoginContext
        {
            Unknown = 0,
            Internal = 1,
            External = 2,
            Partner = External,
            Collaboration = 3,
            Multidisk = 4
        }

        /// <summary>
        /// Resets the field before probing. It asks the internal URL unless
        /// ModCommon.ForceExternalContext is set, then asks the external one only if the first gave
        /// no answer. With skipNetworkCheck the result stays Unknown.
        /// </summary>
        public LoginContext DetectContext(bool skipNetworkCheck = false)
        {
            context = LoginContext.Unknown;
            if (!skipNetworkCheck)
            {
                if (!ModCommon.ForceExternalContext)
                {
                    context = GetLoginContext(strUrlInternalContext);
                }
                if (context == LoginContext.Unknown)
                {
                    context = GetLoginContext(strUrlExternalContext);
                }
            }
            return context;
        }

        /// <summary>
        /// Any non-empty response counts as reachable; the URL asked decides the result, so only an
        /// exact match with the internal URL yields Internal.
        /// </summary>
        private LoginContext GetLoginContext(string url)
        {

            string result = GetHTTPResponse(url);
            if (!string.IsNullOrEmpty(result) && result.Length > 0)
            {
                if (string.Compare(url, strUrlInternalContext) != 0)
                {
                    return LoginContext.External;
                }
                else
                {
                    return LoginContext.Internal;
                }
            }

            return LoginContext.Unknown;
        }

        /// <summary>
        /// Sends no session cookie with the probe and turns a null response into an empty
        /// string, so callers test one case.
        /// </summary>
        private string GetHTTPResponse(string url)
        {
            InternetUtil util = InternetUtil.Instance;
            object response = util.GetHttpResponse(url, null);
            if (response != null)
            {
                return response.ToString();
            }
            else
            {
                return string.Empty;
            }
        }
        #endregion

        #region Entitlements

        /// <summary>
        /// Results of GetEntitlementState; only Valid makes IsEntitlemntValid return true.
        /// </summary>
        public enum EntitlementState
        {
            Valid = 1,
            Missing = 0,
            Expired = -1,
            NoBase = -2,
            Poison = -3
        }

        /// <summary>
        /// Checks in a fixed order. An absent name gives Missing, and a past expiry gives Expired
        /// even when poisoned. Then the poison flag gives Poison, and the base entitlement is Valid
        /// on its own. Any other entitlement needs a valid base or gets NoBase. The nested base
        /// check returns before reaching that branch, so it recurses only one level.
        /// </summary>
        public EntitlementState GetEntitlementState(string entitlement)
        {
            EntitlementState state = EntitlementState.Missing;

            if (User.Entitlements.ContainsKey(entitlement))
            {
                DateTime exiprationDate = GetEntitlementExpiration(entitlement);

                if (DateTime.Compare(exiprationDate, DateTime.Now) < 0)
                {
                    state = EntitlementState.Expired;
                }
                else if (poisonPill)
                {
                    state = EntitlementState.Poison;
                }
                else if (StringComparer.InvariantCultureIgnoreCase.Compare(entitlement, SynergyBaseValue) == 0)
                {
                    // only check base value on this entitlement
                    state = EntitlementState.Valid;
                }
                else if (IsEntitlemntValid(SynergyBaseValue))
                {
                    state = EntitlementState.Valid;
                }
                else
                {
                    state = EntitlementState.NoBase;
                }
            }
            return state;
        }

        /// <summary>
        /// Returns DateTime.MaxValue both for undated and for absent entitlements, so the date
        /// alone cannot tell those apart.
        /// </summary>
        public DateTime GetEntitlementExpiration(string entitlement)
        {
            DateTime value = DateTime.MaxValue;
            if (User.Entitlements.ContainsKey(entitlement))
            {
                value = User.Entitlements[entitlement];
            }
            return value;
        }

        public bool IsEntitlemntValid(string entitlement)
        {
            EntitlementState state = GetEntitlementState(entitlement);
            return (state == EntitlementState.Valid);
        }

        /// <summary>
        /// Resets user type, poison flag and entitlements, then adds the defaults for the type.
        /// Employees get base and advanced, contractors and partners base, and others nothing. The
        /// supplied names follow, trimmed and lower-cased. Because AddEntitlement keeps the
        /// earliest date, a dated base from the list replaces an undated default. Always returns
        /// true.
        /// </summary>
        public bool SetUserTypeAndEntitlements(string userType, List<string> entitlements)
        {
            User.Type = GetUserType(userType);
            poisonPill = false;

            User.Entitlements.Clear();

            switch (User.Type)
            {
                case User.UserType.Employee:
                    AddEntitlement(SynergyBaseValue);            // Synergy Basic
                    AddEntitlement(SynergyToolsValue);           // Synergy Advanced
                    break;
                case User.UserType.Contractor:
                    AddEntitlement(SynergyBaseValue);            // Synergy Basic
                    break;
                case User.UserType.Partner:
                    AddEntitlement(SynergyBaseValue);            // Synergy Basic
                    break;
                default:
                    break;
            }

            // Entries may be bare names or name:yyyymmdd; AddEntitlement splits off and parses the
            // date.
            foreach (string entitlement in entitlements)
            {
                AddEntitlement(entitlement.Trim().ToLower());
            }
            return true;
        }
        #endregion

        #region Environment Dump
        /// <summary>
        /// Reads user fields from a string of '&amp;KEY: value' segments, the form GetEnvDump
        /// builds for ALL_INPUT_VALUES. The login name falls back from userID to HTTP_CRMLOGINALIAS
        /// to HTTP_CRMLOGIN. Null or empty input changes nothing, and the method always returns
        /// true.
        /// </summary>
        public bool SetUserInfoFromEnvDump(string environmentDump)
        {
            if (!string.IsNullOrEmpty(environmentDump))
            {
                User.FirstName = GetEnvDumpValue(environmentDump, "HTTP_FIRSTNAME: ");
                User.LastName = GetEnvDumpValue(environmentDump, "HTTP_LASTNAME: ");
                User.EmailAddress = GetEnvDumpValue(environmentDump, "HTTP_MAIL: ");
                User.LoginName = GetEnvDumpValue(environmentDump, "userID: ");
                if (string.IsNullOrEmpty(User.LoginName))
                {
                    User.LoginName = GetEnvDumpValue(environmentDump, "HTTP_CRMLOGINALIAS: ");
                }
                if (string.IsNullOrEmpty(User.LoginName))
                {
                    User.LoginName = GetEnvDumpValue(environmentDump, "HTTP_CRMLOGIN: ");
                }
            }
            return true;
        }

        /// <summary>
        /// Takes the text after the first occurrence of keyName, up to the next '&amp;' or to the
        /// end of the string. Example: for '&amp;HTTP_MAIL: x&amp;HTTP_UID: y' with key 'HTTP_MAIL:
        /// ', resultPos lands on 'x', the '&amp;' follows it, and the result is 'x'. A missing key
        /// gives an empty string.
        /// </summary>
        private string GetEnvDumpValue(string environmentDump, string keyName)
        {
            string result = string.Empty;

            int resultPos = environmentDump.IndexOf(keyName);
            if (resultPos >= 0)
            {
                resultPos += keyName.Length;

                int ampPos = environmentDump.IndexOf("&", resultPos);
                if (ampPos > resultPos)
                {
                    result = environmentDump.Substring(resultPos, ampPos - resultPos);
                }
                else
                {
                    result = environmentDump.Substring(resultPos);
                }
            }
            return result;
        }

        #endregion

        #region Support Functions
        /// <summary>
        /// Splits 'name:yyyymmdd' into a name and an expiry at 23:59:59 local time on that day;
        /// without a colon the expiry is DateTime.MaxValue, meaning undated. Example: in
        /// 'abc:yyyymmdd' the colon is at index 3, so the year is chars 4-7, the month 8-9 and the
        /// day 10-11.
        /// </summary>
        private void AddEntitlement(string entitlementValue)
        {
            string entitlementName = entitlementValue;
            DateTime entitlementDate = DateTime.MaxValue;
            int dateIndex = entitlementValue.IndexOf(':');
            if (dateIndex >= 0)
            {
                entitlementName = entitlementValue.Substring(0, dateIndex);
                try
                {
                    dynamic strYear = entitlementValue.Substring(dateIndex + 1, 4);
                    dynamic strMonth = entitlementValue.Substring(dateIndex + 5, 2);
                    dynamic strDay = entitlementValue.Substring(dateIndex + 7, 2);
                    int year = 0, month = 0, day = 0;
                    // The non-short-circuit & runs all three parses, and the date is built only
                    // when all of them succeed.
                    if ((Int32.TryParse(strYear, out year)) &
                        (Int32.TryParse(strMonth, out month)) &
                        (Int32.TryParse(strDay, out day)))
                    {
                        entitlementDate = new DateTime(year, month, day, 23, 59, 59, DateTimeKind.Local);
                    }
                }
                catch
                {
                    // Fewer than eight characters after the colon, or an impossible month or day,
                    // throws; MinValue then makes the entitlement already expired.
                    entitlementDate = DateTime.MinValue;    // Let's disallow somehow malformed entitlemets
                }
            }
            AddEntitlement(entitlementName, entitlementDate);
        }

        /// <summary>
        /// Sets the poison flag whenever the poison name arrives. For a name already present, only
        /// an earlier date replaces the stored one, so duplicates end with the tightest expiry: an
        /// undated entry followed by a dated one takes the date, but not the reverse.
        /// </summary>
        private void AddEntitlement(string entitlement, DateTime expirationDate)
        {
            if (StringComparer.InvariantCultureIgnoreCase.Compare(entitlement, PoisonValue) == 0)
            {
                poisonPill = true;
            }
            if (User.Entitlements.ContainsKey(entitlement))
            {
                DateTime oldDate = User.Entitlements[entitlement];
                if (DateTime.Compare(expirationDate, oldDate) < 0)
                {
                    User.Entitlements[entitlement] = expirationDate;
                }
            }
            else
            {
                User.Entitlements.Add(entitlement, expirationDate);
            }
        }

        /// <summary>
        /// Looks for the text among the User.UserTypes values case-insensitively and returns the
        /// first matching key, or Unknown when none matches.
        /// </summary>
        public User.UserType GetUserType(string userType)
        {
            User.UserType tempType = User.UserType.Unknown;
            foreach (KeyValuePair<User.UserType, string> key in User.UserTypes)
            {
                if (StringComparer.InvariantCultureIgnoreCase.Compare(key.Value, userType) == 0)
                {
                    tempType = key.Key;
                    break;
                }
            }
            return tempType;
        }

        /// <summary>
        /// Returns true when any entitlement carries a date below MaxValue, whether that date is
        /// near, far or already past, including the MinValue from a malformed date.
        /// </summary>
        public bool CheckForExpiringEntitlements()
        {
            bool expiring = false;

            foreach (string entitlement in User.Entitlements.Keys)
            {
                DateTime entitlementDate = GetEntitlementExpiration(entitlement);
                if (entitlementDate.CompareTo(DateTime.MaxValue) < 0)
                {
                    TimeSpan timeSpan = entitlementDate.Subtract(DateTime.Now);
                    double offset = timeSpan.TotalDays;
                    expiring = true;
                }
            }
            return expiring;
        }

        /// <summary>
        /// Lists the entitlements separated by a semicolon and two spaces, adding the short date in
        /// parentheses only for dated ones; the order follows the dictionary's enumeration.
        /// </summary>
        public string GetEntitlements()
        {
            StringBuilder contents = new StringBuilder();
            DateTime entitlementDate;
            foreach (string entitlement in User.Entitlements.Keys)
            {
                entitlementDate = User.Entitlements[entitlement];
                if (contents.Length > 0)
                {
                    contents.Append(";  ");
                }
                contents.Append(entitlement);
                if (entitlementDate.CompareTo(DateTime.MaxValue) < 0)
                {
                    contents.AppendFormat(" ({0})", entitlementDate.ToShortDateString());
                }
            }
            return contents.ToString();
        }
        #endregion

        #region EnvironmentDump

        /// <summary>
        /// Stores the cookie as the session, fills the collection from the environment dump and
        /// classifies the user. It returns the URL-encoded text 'UserType: X' followed by the
        /// '&amp;KEY: value' segments. A null collection is replaced by a local one, so the caller
        /// then gets no entries back.
        /// </summary>
        public string GetEnvDumpAndUserType(bool skipNetworkCheck, Cookie loginCookie, Dictionary<string, string> collection)
        {
            User.SessionCookie = loginCookie;

            if (collection == null)
            {
                collection = new Dictionary<string, string>();
            }

            GetEnvDump(skipNetworkCheck, loginCookie, collection);
            DetermineLoginUserType(collection);
            string content = "UserType: " + User.UserTypeString;
            if (collection.ContainsKey("ALL_INPUT_VALUES"))
            {
                content += collection["ALL_INPUT_VALUES"];
            }

            // Added after GetEnvDump has cleared and refilled the collection, so reusing the same
            // dictionary does not meet an existing USER_TYPE key.
            collection.Add("USER_TYPE", User.UserTypeString);

            return System.Web.HttpUtility.UrlEncode(content);
        }

        /// <summary>
        /// Fetches the dump page with the given cookie and keeps lines of the form 'HTTP_KEY:
        /// value' whose key is whitelisted, storing them by key. The matching raw lines are also
        /// joined as '&amp;line' into ALL_INPUT_VALUES, the format GetEnvDumpValue reads.
        /// </summary>
        public void GetEnvDump(bool skipNetworkCheck, Cookie loginCookie, Dictionary<string, string> collection)
        {
            // Whitelist of header keys to keep; other HTTP_ lines are ignored. Repeated names are
            // harmless because the list is only searched with Contains.
            List<string> keysToCheck = new List<string>();
            keysToCheck.Add("HTTP_AGREEMENTTYPE");
            keysToCheck.Add("HTTP_CONTACT_ENTITLEMENT");
            keysToCheck.Add("HTTP_SITE_ENTITLEMENT");
            keysToCheck.Add("HTTP_COMPANY_ENTITLEMENT");
            keysToCheck.Add("HTTP_CRMCUSTOMERTYPE");
            keysToCheck.Add("HTTP_CUSTOMERTYPE");
            keysToCheck.Add("HTTP_FIRSTNAME");
            keysToCheck.Add("HTTP_LASTNAME");
            keysToCheck.Add("HTTP_OEMPARTNER");
            keysToCheck.Add("HTTP_SM_USERDN");
            keysToCheck.Add("HTTP_COMPANYNAME");
            keysToCheck.Add("HTTP_SITENAME");
            keysToCheck.Add("HTTP_MAIL");
            keysToCheck.Add("HTTP_LOGIN");
            keysToCheck.Add("HTTP_UID");

            keysToCheck.Add("HTTP_VANPERSONID");
            keysToCheck.Add("HTTP_SECURE_PERSON");
            keysToCheck.Add("HTTP_COMPANYCOUNTRY");
            keysToCheck.Add("HTTP_COMPANYNAME");
            keysToCheck.Add("HTTP_CRMCOMPANYID");
            keysToCheck.Add("HTTP_CRMCONTACTID");
            keysToCheck.Add("HTTP_CRMLOGINALIAS");
            keysToCheck.Add("HTTP_CRMLOGIN");
            keysToCheck.Add("HTTP_CRMSITEID");
            keysToCheck.Add("HTTP_EMPLOYEE_USERNAME");
            keysToCheck.Add("HTTP_FIRSTNAME");
            keysToCheck.Add("HTTP_LASTNAME");
            keysToCheck.Add("HTTP_LOGIN");
            keysToCheck.Add("HTTP_MAIL");
            keysToCheck.Add("HTTP_PARTNERTYPE");
            keysToCheck.Add("HTTP_SITECOUNTRY");

            // Clearing first drops entries from an earlier call, including USER_TYPE and
            // ALL_INPUT_VALUES.
            collection.Clear();

            SynergySettings ss = SynergySettings.Instance;
            bool staging = ss.IsStaging();

            object response = InternetUtil.Instance.GetHttpResponse(staging ? strStagingEnvDumpUrl : strEnvDumpUrl,
                                                                    loginCookie);
            string totalResponse = (response != null) ? response.ToString() : string.Empty;
            StringBuilder postData = new StringBuilder();

            if (!string.IsNullOrEmpty(totalResponse))
            {
                string[] infoLines = totalResponse.Split(new char[] { '\n' });
                foreach (string line in infoLines)
                {
                    // The key is HTTP_ followed by upper-case letters or underscores, then a colon
                    // and at least one whitespace, and the rest of the line is the value. Example:
                    // 'HTTP_MAIL: x' gives key HTTP_MAIL and value x.
                    System.Text.RegularExpressions.Regex rx =
                            new System.Text.RegularExpressions.Regex(@"^(?<Key>HTTP_[A-Z_]+):\s+(?<Value>.*)");
                    if (rx.IsMatch(line))
                    {
                        System.Text.RegularExpressions.Match match = rx.Match(line);
                        string key = match.Groups["Key"].Value;
                        string value = match.Groups["Value"].Value;
                        if (keysToCheck.Contains(key))
                        {
                            collection.Add(key, value);
                            // Add to data for later posting
                            postData.AppendFormat("&{0}", line);
                        }
                    }
                }
            }
            collection.Add("ALL_INPUT_VALUES", postData.ToString());
        }

        /// <summary>
        /// Classifies from the collected headers, and the ou in HTTP_SM_USERDN first decides
        /// internal or external. Internal users are Contractor when HTTP_VANPERSONID starts with 9,
        /// else Employee. External users are checked in order: Partner for CRM type RESELLER, Oem
        /// for any OEM partner value other than NONE, Customer for CRM type End User. Everything
        /// else stays Unknown, and the result is also stored in User.Type.
        /// </summary>
        private User.UserType DetermineLoginUserType(Dictionary<string, string> collectionEnvironmentDump)
        {
            string internal_external = string.Empty;
            string crmUserType = string.Empty;
            string agreementType = string.Empty;
            string oemPartner = string.Empty;
            string vanId = string.Empty;
            string userDn = string.Empty;

            User.Type = User.UserType.Unknown;

            // HTTP_SM_USERDN: uid=...,ou=internal,o=galdalor.example

            if (collectionEnvironmentDump.TryGetValue("HTTP_SM_USERDN", out userDn))
            {
                // Example: 'uid=abc,ou=internal,o=…' gives intext 'internal'; a DN without this
                // shape leaves internal_external empty, which ends as Unknown.
                System.Text.RegularExpressions.Regex rx =
                        new System.Text.RegularExpressions.Regex(@"uid=\S+,ou=(?<intext>internal|external),o=galdalor.example");
                if (rx.IsMatch(userDn))
                {
                    internal_external = rx.Match(userDn).Groups["intext"].Value;
                }
            }
            collectionEnvironmentDump.TryGetValue("HTTP_AGREEMENTTYPE", out agreementType);
            // userDn is reused as the out target for these lookups; each value is copied only when
            // its key exists, so a missing key leaves an empty string rather than null.
            if (collectionEnvironmentDump.TryGetValue("HTTP_CRMCUSTOMERTYPE", out userDn))
            {
                crmUserType = userDn;
            }
            if (collectionEnvironmentDump.TryGetValue("HTTP_OEMPARTNER", out userDn))
            {
                oemPartner = userDn;
            }
            if (collectionEnvironmentDump.TryGetValue("HTTP_VANPERSONID", out userDn))
            {
                vanId = userDn;
            }

            if (StringComparer.InvariantCultureIgnoreCase.Compare(internal_external, "internal") == 0)
            {
                // Example: vanId '9123' gives Contractor, while '1234' or an empty value gives
                // Employee.
                if (vanId.Length > 0 && vanId.Substring(0, 1) == "9")
                {
                    User.Type = User.UserType.Contractor;
                }
                else
                {
                    User.Type = User.UserType.Employee;
                }
            }
            else if (StringComparer.InvariantCultureIgnoreCase.Compare(internal_external, "external") == 0)
            {
                if (StringComparer.InvariantCultureIgnoreCase.Compare(crmUserType, @"RESELLER") == 0)
                {
                    User.Type = User.UserType.Partner;
                }
                else
                {
                    if ((StringComparer.InvariantCultureIgnoreCase.Compare(oemPartner, @"NONE") != 0) &&
                        (oemPartner.Length > 0))
                    {
                        User.Type = User.UserType.Oem;
                    }
                    else
                    {
                        if (StringComparer.InvariantCultureIgnoreCase.Compare(crmUserType, @"End User") == 0)
                        {
                            User.Type = User.UserType.Customer;
                        }
                    }
                }
            }

            return User.Type;
        }
        #endregion
    }
}
