/*
 * Stand-in for GaldaLor.Manage.NaServer, the maker's management-API client (not to be had): sends
 * one request element to a storage system as XML over HTTP or HTTPS and returns the reply's
 * results element. The request is POSTed to /manage on the host as
 * <manage version="major.minor">request</manage>, with the login as HTTP Basic authentication in
 * the LOGIN_PASSWORD style and none in the HOSTSEQUIV style (the host itself is trusted). The
 * reply is <manage><results status="passed">children</results></manage>, or status="failed" with a
 * reason. A 401 reply throws NaAuthException; other network failures throw NaException around
 * the WebException.
 */
using System;
using System.IO;
using System.Net;
using System.Text;
using System.Xml.Linq;

namespace GaldaLor.Manage
{
    public class NaServer
    {
        public enum AUTH_STYLE
        {
            LOGIN_PASSWORD,
            HOSTSEQUIV
        }

        public enum TRANSPORT_TYPE
        {
            HTTP,
            HTTPS
        }

        private readonly string server;
        private readonly string version;
        private string user;
        private string password;

        public NaServer(string server, int majorVersion, int minorVersion)
        {
            this.server = server;
            version = majorVersion + "." + minorVersion;
        }

        public AUTH_STYLE Style { get; set; }

        public TRANSPORT_TYPE TransportType { get; set; }

        public void SetAdminUser(string user, string password)
        {
            this.user = user;
            this.password = password;
        }

        public NaElement InvokeElem(NaElement request)
        {
            var scheme = TransportType == TRANSPORT_TYPE.HTTPS ? "https" : "http";
            var body = Encoding.UTF8.GetBytes(new XElement("manage", new XAttribute("version", version), request.ToXml()).ToString());
            XElement reply;
            try
            {
                var web = (HttpWebRequest)WebRequest.Create(scheme + "://" + server + "/manage");
                web.Method = "POST";
                web.ContentType = "text/xml; charset=utf-8";
                if (Style == AUTH_STYLE.LOGIN_PASSWORD)
                    web.Headers[HttpRequestHeader.Authorization] = "Basic " + Convert.ToBase64String(Encoding.UTF8.GetBytes(user + ":" + password));
                using (var stream = web.GetRequestStream())
                    stream.Write(body, 0, body.Length);
                using (var response = web.GetResponse())
                using (var reader = new StreamReader(response.GetResponseStream()))
                    reply = XElement.Parse(reader.ReadToEnd());
            }
            catch (WebException e)
            {
                var response = e.Response as HttpWebResponse;
                if (response != null && response.StatusCode == HttpStatusCode.Unauthorized)
                    throw new NaAuthException("Authorization failed", e);
                throw new NaException(e.Message, e);
            }

            var results = reply.Element("results");
            if (results == null)
                throw new NaException("Reply holds no results.");
            if ((string)results.Attribute("status") != "passed")
                throw new NaException((string)results.Attribute("reason") ?? "Request failed.");
            return NaElement.FromXml(results);
        }
    }
}
