/*
 * Parses, validates and stores the server's reply to a metrics upload. A reply is an XML document
 * whose root holds a Hash and a Data element. The hash is checked through Crypto before the
 * URL-encoded Data is parsed as a second XML document into fields and key lists. The raw reply
 * text is kept, so it can be written to the response file in the user data directory and later
 * reloaded through the same validation path. Every factory returns null instead of throwing when
 * reading, parsing or validation fails.
 */
using System;
using System.IO;
using System.Xml;
using System.Collections.Generic;
using System.Web;
using com.galdalor.pelnevan.synergy.bootstrap;
using GaldaLor.Synergy.Common;

namespace GaldaLor.Synergy.Metrics
{
    public class SynergyMetricsResponse
    {
        // An encrypted response file is stored on disk after a successful post to the server.
        private const string ResponseFileName = "SynergyMetricsResponse.dat";

        /// <summary>
        /// The exact text this object was built from. SaveToDefaultFile writes it back unchanged,
        /// so a reload runs the hash check again.
        /// </summary>
        private string encodedData;
        private string hashValue;

        private string activationKey           = String.Empty;
        public string ActivationKey
        {
            get { return activationKey; }
        }

        private string userName                = String.Empty;
        public string UserName
        {
            get { return userName; }
        }

        private string loginName               = String.Empty;
        public string LoginName
        {
            get { return loginName; }
        }

        private string userType                = String.Empty;
        public string UserType
        {
            get { return userType; }
        }

        private string envDump                 = String.Empty;
        public string EnvDump
        {
            get { return envDump; }
        }

        private List<String> entitlements      = new List<String>();
        public List<String> Entitlements
        {
            get { return entitlements; }
        }

        private List<string> licenseKeys       = new List<string>();
        public List<string> LicenseKeys
        {
            get { return licenseKeys; }
        }

        private List<string> revokedKeys       = new List<string>();
        public List<string> RevokedKeys
        {
            get { return revokedKeys; }
        }

        private string statusCode              = String.Empty;
        public string StatusCode
        {
            get { return statusCode; }
        }

        private string statusMessage           = String.Empty;
        public string StatusMessage
        {
            get { return statusMessage; }
        }

        /// <summary>
        /// Zero ticks marks a missing or unparsable TimeStamp element; the field keeps this value
        /// unless ParseData reads a valid integer.
        /// </summary>
        private DateTime dateTimeStamp         = new DateTime(0);
        public DateTime TimeStamp
        {
            get { return dateTimeStamp; }
        }

        /// <summary>
        /// Private, so instances come only from the factories, and those create one only after the
        /// hash check passes.
        /// </summary>
        private SynergyMetricsResponse()
        {
        }

        public String HashValue
        {
            get { return hashValue; }
        }

        public static String DefaultFileName
        {
            get
            {
                SynergySettings synSettings = SynergySettings.Instance;
                return Path.Combine(synSettings.DataDirectory, SynergyMetricsResponse.ResponseFileName);
            }
        }

        public static void DeleteDefaultFile()
        {
            String fileName = DefaultFileName;
            if (File.Exists(fileName))
            {
                try
                {
                    // The file is recreated empty instead of left absent. A later
                    // CreateFromDefaultFile then reads empty text, fails to parse it and returns
                    // null without trying the old-directory move.
                    File.Delete(fileName);
                    File.Create(fileName).Close();
                }
                catch { }
            }
        }

        public static SynergyMetricsResponse CreateFromDefaultFile()
        {
            String filePath = DefaultFileName;
            // The Response file is stored in the user's directory. Versions before 3.1 of Synergy had the Response file in the
            // Synergy root directory. This routine will handle the case where Synergy is upgraded from a version before 3.1
            // and the Response file exists in the Synergy directory instead of the user directory.
            if (File.Exists(filePath) == false)
            {
                SynergySettings synSettings = SynergySettings.Instance;
                String oldFilePath = Path.Combine(synSettings.OldDataDirectory, SynergyMetricsResponse.ResponseFileName);
                if (File.Exists(oldFilePath))
                {
                    try
                    {
                        File.Copy(oldFilePath, filePath);
                        if (File.Exists(filePath))
                        {
                            File.Delete(oldFilePath);
                        }
                    }
                    catch
                    {
                    }

                    // If the copy failed, the reply is read straight from the old location so it
                    // is still used.
                    if (File.Exists(filePath) == false)
                    {
                        filePath = oldFilePath;
                    }
                }
            }
            return CreateFromFile(filePath);
        }

        public static SynergyMetricsResponse CreateFromFile(String fileName)
        {
            SynergyMetricsResponse smr = null;
            if (fileName != null)
            {
                try
                {
                    // A missing file, a read error or an invalid reply all give null; a null
                    // fileName gives null without touching the disk.
                    FileStream fileStream = new FileStream(fileName, FileMode.Open, FileAccess.Read, FileShare.Read);
                    StreamReader reader = new StreamReader(fileStream);
                    String encData = reader.ReadToEnd();
                    reader.Close();
                    smr = CreateFromString(encData);
                }
                catch
                {
                    smr = null;
                }
            }
            return smr;
        }

        public static SynergyMetricsResponse CreateFromString(String data)
        {
            SynergyMetricsResponse smr = null;
            try
            {
                XmlDocument xmlDoc = new XmlDocument();
                // With no resolver, DTDs and external entities referenced by the reply are not
                // fetched.
                xmlDoc.XmlResolver = null;
                xmlDoc.LoadXml(data);
                smr = SynergyMetricsResponse.CreateFromXML(xmlDoc);
                if (smr != null)
                {
                    // encodedData is set only on a validated result, so it always holds text that
                    // passed the hash check.
                    smr.encodedData = data;
                }
            }
            catch { }
            return smr;
        }

        private static SynergyMetricsResponse CreateFromXML(XmlDocument xmlDoc)
        {
            SynergyMetricsResponse smr = null;
            if (xmlDoc != null)
            {
                XmlNode node = xmlDoc.DocumentElement;

                String hashValue = SynergyMetricsResponse.GetXmlNodeText(node, "Hash");
                String data = SynergyMetricsResponse.GetXmlNodeText(node, "Data");

                // Both elements must be present; otherwise the reply is rejected even when it is
                // well-formed.
                if (hashValue != null && data != null)
                {
                    // The Hash text is URL-encoded binary and is decoded to raw bytes. The Data
                    // text is checked as received, before any URL decoding.
                    byte[] hash = HttpUtility.UrlDecodeToBytes(hashValue);
                    bool isValid = Crypto.Instance.ValidateHashFromCCL(data, hash);

                    if (isValid)
                    {
                        smr = new SynergyMetricsResponse();
                        // ParseData throws on malformed inner XML; the exception reaches
                        // CreateFromString's catch, and the result is null.
                        smr.ParseData(data);
                    }
                }
            }

            return smr;
        }

        public void SaveToDefaultFile()
        {
            SynergySettings synSettings = SynergySettings.Instance;
            String fileName = Path.Combine(synSettings.DataDirectory, SynergyMetricsResponse.ResponseFileName);
            // FileMode.Create truncates any existing file, and nothing here catches write errors,
            // so callers receive them as exceptions.
            FileStream fileStream = new FileStream(fileName, FileMode.Create, FileAccess.Write, FileShare.None);
            StreamWriter writer = new StreamWriter(fileStream);
            writer.Write(encodedData);
            writer.Close();
        }

        private void ParseData(String encryptedData)
        {
            if (String.IsNullOrEmpty(encryptedData) == false)
            {
                // Despite the parameter name, this step only URL-decodes; the result must be a
                // well-formed XML document or LoadXml throws.
                String decryptedData = HttpUtility.UrlDecode(encryptedData);

                XmlDocument xmlDoc = new XmlDocument();
                xmlDoc.XmlResolver = null;
                xmlDoc.LoadXml(decryptedData);

                XmlNode root = xmlDoc.DocumentElement;

                // Each missing element sets its field to null, replacing the String.Empty default.
                this.activationKey = GetXmlNodeText(root, "ActivationKey");
                this.userName      = GetXmlNodeText(root, "UserName");
                this.loginName     = GetXmlNodeText(root, "LoginName");
                this.userType      = GetXmlNodeText(root, "UserType");
                this.envDump       = GetXmlNodeText(root, "EnvDump");
                try
                {
                    // EnvDump is URL-decoded a second time here, on top of the decoding already
                    // applied to the whole Data text; an error leaves the undecoded text.
                    envDump = HttpUtility.UrlDecode(envDump);
                }
                catch { }
                
                // Entitlements are nested under an Entitlements element, while LicenseKey and
                // RevokedKey are direct children of the root. Each list is cleared first, every
                // value is trimmed, and blank values are dropped.
                XmlNodeList entNodeList = root.SelectNodes("Entitlements/Entitlement");
                this.entitlements.Clear();
                foreach (XmlNode node in entNodeList)
                {
                    String value = node.InnerText.Trim();
                    if (value.Length > 0)
                    {
                        this.entitlements.Add(value);
                    }
                }

                entNodeList = root.SelectNodes("LicenseKey");
                this.licenseKeys.Clear();
                foreach (XmlNode node in entNodeList)
                {
                    String value = node.InnerText.Trim();
                    if (value.Length > 0)
                    {
                        this.licenseKeys.Add(value);
                    }
                }

                entNodeList = root.SelectNodes("RevokedKey");
                this.revokedKeys.Clear();
                foreach (XmlNode node in entNodeList)
                {
                    String value = node.InnerText.Trim();
                    if (value.Length > 0)
                    {
                        this.revokedKeys.Add(value);
                    }
                }

                this.statusCode      = GetXmlNodeText(root, "StatusCode");
                this.statusMessage   = GetXmlNodeText(root, "StatusMessage");

                String timeStamp = GetXmlNodeText(root, "TimeStamp");
                int tsSeconds = 0;
                // TimeStamp is whole seconds since the Unix epoch in UTC; e.g. 86400 gives one day
                // after the epoch. Non-numeric text, or a value outside the int range, leaves the
                // zero-tick default.
                if (int.TryParse(timeStamp, out tsSeconds))
                {
                    DateTime epoch = new DateTime(1970, 1, 1, 0, 0, 0, DateTimeKind.Utc);
                    this.dateTimeStamp = epoch.AddSeconds(tsSeconds);
                }
            }
        }

        private static String GetXmlNodeText(XmlNode node, String key)
        {
            if (node != null)
            {
                // The key is an XPath relative to node, and only the first match is used. A
                // missing node or match returns null, while an empty element returns an empty
                // string.
                XmlNode valueNode = node.SelectSingleNode(key);
                if (valueNode != null)
                {
                    return valueNode.InnerText;
                }
            }
            return null;
        }
    }
}
