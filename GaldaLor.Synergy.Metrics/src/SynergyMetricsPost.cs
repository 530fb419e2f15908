/*
 * Builds an XML upload message from the encrypted local metrics log plus the logged-in user's
 * identity and session cookie, and posts it over HTTP. The payload is fixed when the object is
 * constructed; PostData only sends it and parses the server's reply into a SynergyMetricsResponse.
 * When given a log, PostData then either clears it and saves the reply or adds a failure record.
 * The endpoint comes from the staging and test settings unless the caller passes a URL.
 */
using System;
using System.Net;
using System.Web;
using System.Text;
using System.Security;
using com.galdalor.pelnevan.synergy.bootstrap;
using GaldaLor.Synergy.Common;
using InternetUtil = com.galdalor.pelnevan.synergy.common.InternetUtil;

namespace GaldaLor.Synergy.Metrics
{
    public class SynergyMetricsPost
    {
        private const string synergyWebLocalUrl      = "http://localhost/PostMetrics/PostMetrics.ashx";
        private const string synergyWebPdbUrl        = "http://metrics-host.example/PostHolaMetrics2/PostMetrics.ashx";
        private const string synergyWebProductionUrl = "http://metrics-host.example/PostMetrics/PostMetrics.ashx";

        /// <summary>
        /// Evaluated once, when the type is first used, so a later settings change does not switch
        /// the endpoint; staging or test mode selects the second endpoint, and any other mode
        /// selects production.
        /// </summary>
        private static string DefaultUrl = (SynergySettings.Instance.IsStaging() || SynergySettings.Instance.IsTest()) 
            ? 
            synergyWebPdbUrl 
                : synergyWebProductionUrl;

        private String data;
        public String Data
        {
            get { return data; }
        }

        private SynergyMetricsResponse smrResponse;
        public SynergyMetricsResponse Response
        {
            get { return smrResponse; }
        }

        public SynergyMetricsPost()
        {
            String activationKey = String.Empty;

            // The whole log file as it is now is encrypted, so records written after this point
            // are not in this payload.
            String encryptedMetrics= Crypto.Instance.EncryptFileForMCL(SynergyMetricsLog.Instance.FileName);

            LoginUtil loginUtil = LoginUtil.Instance;
            Cookie loginCookie = loginUtil.User.SessionCookie;
            StringBuilder sbPost = new StringBuilder();
            sbPost.AppendLine("<SynergyMetricsPost>");
            sbPost.AppendFormat("<ApplicationVersion>{0}</ApplicationVersion>{1}", AssemblyUtil.Instance.GetSynergyFrameworkVersion().ToString(), "\r\n");
            // Text values pass through SecurityElement.Escape so characters such as < or & cannot
            // break the XML. UserName and LoginName both carry the login name, and ActivationKey
            // is always sent empty.
            sbPost.AppendFormat("<UserName>{0}</UserName>{1}", SecurityElement.Escape(loginUtil.User.LoginName), "\r\n");
            sbPost.AppendFormat("<DeveloperMode>{0}</DeveloperMode>{1}", ModCommon.DeveloperFlag.ToString(), "\r\n");
            sbPost.AppendFormat("<ActivationKey>{0}</ActivationKey>{1}", activationKey, "\r\n");
            // URL-encoding turns every character with XML meaning into a %xx escape, so the blob
            // needs no XML escaping.
            sbPost.AppendFormat("<Metrics>{0}</Metrics>{1}", HttpUtility.UrlEncode(encryptedMetrics), "\r\n");
            sbPost.AppendFormat("<LoginName>{0}</LoginName>{1}", SecurityElement.Escape(loginUtil.User.LoginName), "\r\n");
            // The cookie block is written only when a session cookie exists; PostData also
            // attaches the same cookie to the HTTP request.
            if (loginUtil.User.SessionCookie != null)
            {
                sbPost.AppendLine("<LoginCookie>");
                sbPost.AppendFormat("<Name>{0}</Name>{1}", SecurityElement.Escape(loginCookie.Name), "\r\n");
                sbPost.AppendFormat("<Value>{0}</Value>{1}", SecurityElement.Escape(loginCookie.Value), "\r\n");
                sbPost.AppendFormat("<Path>{0}</Path>{1}", SecurityElement.Escape(loginCookie.Path), "\r\n");
                sbPost.AppendFormat("<Domain>{0}</Domain>{1}", SecurityElement.Escape(loginCookie.Domain), "\r\n");
                sbPost.AppendLine("</LoginCookie>");
            }
            sbPost.AppendFormat("<{0}>{1}</{0}>{2}", "TargetServerMode", SynergySettings.Instance.GetAuthenticationServerMode(), "\r\n");
            sbPost.AppendLine("</SynergyMetricsPost>");
            data = sbPost.ToString();
        }

        public bool PostData(SynergyMetricsLog metricsLog = null)
        {
            return PostData(metricsLog, url: null);
        }

        public bool PostData(string url)
        {
            return PostData(null, url);
        }

        public bool PostData(SynergyMetricsLog metricsLog, string url)
        {
            bool isPosted = false;
            // A null URL, including the one passed by the single-argument overloads, falls back to
            // DefaultUrl.
            if (url == null)
            {
                url = DefaultUrl;
            }
            try
            {
                InternetUtil internetUtil = InternetUtil.Instance;
                // The UTF-8 byte count is what is passed on, and it can exceed data.Length when
                // the text has non-ASCII characters.
                byte[] dataBytes = Encoding.UTF8.GetBytes(data);
                int dataLength = dataBytes.Length;
                HttpWebRequest httpPostRequest = internetUtil.CreateHttpPostRequest(url, dataLength);
                httpPostRequest.Credentials = CredentialCache.DefaultCredentials;
                httpPostRequest.ContentType = "text/xml; charset=utf-8";
                if (LoginUtil.Instance.User.SessionCookie != null)
                {
                    httpPostRequest.CookieContainer.Add(LoginUtil.Instance.User.SessionCookie);
                }
                String response = String.Empty;
                HttpWebResponse httpPostResponse = internetUtil.PostHttpData(httpPostRequest, dataBytes, ref response);
                // Success needs a response object and a non-empty body. A body that fails hash
                // validation or XML parsing still counts as posted and sets smrResponse to null.
                // Any exception gives false.
                if (httpPostResponse != null && String.IsNullOrEmpty(response) == false)
                {
                    smrResponse = SynergyMetricsResponse.CreateFromString(response);
                    isPosted = true;
                }
            }
            catch
            {
            }

            if (metricsLog != null)
            {
                if (isPosted == true)
                {
                    // Clearing first and then logging MetricsPostSucceeded makes that entry the
                    // first record of the new file. ClearLog removes the whole file, including
                    // records logged after this object was constructed.
                    metricsLog.ClearLog();

                    metricsLog.Log(ModCommon.IdSynergyApp, (int)MetricCode.MetricsPostSucceeded);

                    if (smrResponse != null)
                    {
                        // SaveToDefaultFile is outside the try block, so a write error there
                        // propagates to the caller.
                        smrResponse.SaveToDefaultFile();
                    }
                }
                else
                {
                     // On failure, smrResponse is non-null only if an earlier call on this same
                     // instance succeeded; otherwise the data field is empty. Example: code "E1"
                     // and message "Bad" give "E1 | Bad".
                     String sStatusValue = String.Empty;
                     if (smrResponse != null)
                     {
                         sStatusValue = String.Format("{0} | {1}", smrResponse.StatusCode, smrResponse.StatusMessage);
                     }

                     metricsLog.Log(ModCommon.IdSynergyApp, (int)MetricCode.MetricsPostFailed, 0, sStatusValue);
                }
            }
            return isPosted;
        }
    }
}
