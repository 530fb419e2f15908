/*
 * Checks a remote update-description XML document and applies what it lists. The document's URL
 * depends on developer mode. processUpdates drives the work: Installer elements come first and can
 * turn off the later steps, then Patch elements, then each PluginPatch, whose URL is fed back into
 * processUpdates with plugin recursion turned off. Each step returns a continue flag, and false
 * skips the remaining steps. This happens when an installer or the elevated updater has been
 * launched, or when a check-only run finds a patch. Progress and dialogs reach the UI through
 * BackgroundWorker.ReportProgress, with an UpdateStatus value as the progress code.
 * comparePatchVersion decides whether a node applies, and downloadPatch writes the file to disk.
 */
using System;
using System.IO;
using System.IO.Compression;
using System.Net;
using System.Security.Cryptography;
using System.Threading;
using System.ComponentModel;
using System.Windows.Forms;
using System.Xml;
using com.galdalor.pelnevan.synergy.bootstrap.Properties;

namespace com.galdalor.pelnevan.synergy.bootstrap
{
    public class UpdateUtil
    {
        /// <summary>
        /// Sent as the percentage argument of ReportProgress so the progress handler knows what the
        /// user-state object is: a message string, or a dlgUpdateFound dialog for FOUND_INSTALLER.
        /// </summary>
        public enum UpdateStatus
        {
            NONE,
            CHECKING,
            DLOAD_INSTALLER,
            DLOAD_PATCH,
            FOUND_INSTALLER,
        }

        /// <summary>
        /// Created lazily under objLock on first access; later calls return the same object.
        /// </summary>
        public static UpdateUtil Instance
        {
            get
            {
                lock (objLock)
                {
                    if (uuInstance == null)
                    {
                        uuInstance = new UpdateUtil();
                    }
                }
                return uuInstance;
            }
        }

        // Singleton Data
        private static UpdateUtil uuInstance = null;
        private static Object objLock = new Object();
        /// <summary>
        /// Read once when the type is initialized. comparePatchVersion compares against it when a
        /// node has no CompareFile. Locals named vSynergyVersion in processInstallers and
        /// processPatches hide this field.
        /// </summary>
        private static Version vSynergyVersion = AssemblyUtil.Instance.GetSynergyFrameworkVersion();

        private XmlParseUtil xParse = XmlParseUtil.Instance;

        private UpdateUtil()
        {
        }

        // update information locations
        private const String URL_SYNERGY_UPDATE_INFO = "http://updates.example/SynergyVersion.xml";
        private const String URL_SYNERGY_UPDATE_INFO_DEV = "http://updates.example/SynergyVersionDev.xml";

        /// <summary>
        /// Developer mode selects the Dev document, which lets test updates be served separately.
        /// </summary>
        public static String GetUpdateXmlUrl(bool isDeveloperMode)
        {
            return isDeveloperMode ? URL_SYNERGY_UPDATE_INFO_DEV : URL_SYNERGY_UPDATE_INFO;
        }

        /// <summary>
        /// CheckForUpdate checks for software updates from the distribution server,
        /// and performs patches and updates, if any.
        /// </summary>
        public bool checkForSoftwareUpdates(BackgroundWorker bgwWorker, bool bCheckInstallers, 
            bool bDeveloperMode, bool bCheckOnly)
        {
            // Passes bCheckPlugins as true, so only this top-level document follows its
            // PluginPatch entries.
            String strURL = GetUpdateXmlUrl(bDeveloperMode);
            String strDescription = Resources.SYNERGY_FRAMEWORK_NAME;
            return processUpdates(bgwWorker, bCheckInstallers, true, bDeveloperMode, strURL, strDescription, bCheckOnly);
        }

        // Update XML Nodes
        private bool processUpdates(BackgroundWorker bgwWorker, bool bCheckInstallers, 
            bool bCheckPlugins, bool bDeveloperMode, String strURL, String strDescription, bool bCheckOnly)
        {
            // Starts true, so a document that cannot be loaded counts as nothing to do and the
            // caller carries on.
            bool bContinue = true;
            if (bgwWorker != null)
            {
                String strMsg = String.Format(Resources.MSG_CHECKING, strDescription);
                bgwWorker.ReportProgress((int)UpdateStatus.CHECKING, strMsg);
            }
            XmlNode xmlSynergyUpdate = GetUpdateInfoXml(strURL);
            if (xmlSynergyUpdate != null)
            {
                bool bProcessPatches = true;
                // bProcessPlugins is separate because processInstallers may lower it.
                // processInstallers also resets it to true, which is why bCheckPlugins is tested
                // again at the plugin step so nested calls never recurse.
                bool bProcessPlugins = bCheckPlugins;
                if (bCheckInstallers)
                {
                    // processInstallers first sets both ref flags to true, then lowers them for
                    // each outdated installer it finds.
                    bContinue = processInstallers(bgwWorker, xmlSynergyUpdate, ref bProcessPatches, ref bProcessPlugins);
                }
                if (bContinue && bProcessPatches)
                {
                    bContinue = processPatches(bgwWorker, xmlSynergyUpdate, bDeveloperMode, bCheckOnly);
                }
                if (bContinue && bProcessPlugins)
                {
                    if (bCheckPlugins)
                    {
                        bContinue = processPluginUpdates(bgwWorker, xmlSynergyUpdate, bCheckInstallers, bDeveloperMode, bCheckOnly);
                    }
                }
            }
            return bContinue;
        }

        // Update XML Nodes
        private bool processPluginUpdates(BackgroundWorker bgwWorker, XmlNode xmlRoot,
            bool bCheckInstallers, bool bDeveloperMode, bool bCheckOnly)
        {
            bool bContinue = true;
            // Each PluginPatch points to another update document. Entries with an empty or missing
            // URL or Description are skipped.
            XmlNodeList pluginPatches = xmlRoot.SelectNodes("PluginPatch");
            if (pluginPatches != null)
            {
                foreach (XmlNode xNode in pluginPatches)
                {
                    String plugURL = xParse.getChildElementText(xNode, "URL", true);
                    String plugDesc = xParse.getChildElementText(xNode, "Description", true);
                    if ((plugURL != null) && (plugDesc != null))
                    {
                        // Runs with bCheckPlugins false, so a plugin document's own PluginPatch
                        // entries are ignored. The first false result stops the remaining plugins.
                        bContinue = processUpdates(bgwWorker, bCheckInstallers, false,
                            bDeveloperMode, plugURL, plugDesc, bCheckOnly);
                        if (!bContinue)
                        {
                            break;
                        }
                    }
                }
            }
            return bContinue;
        }

        // Update XML Nodes
        private bool processInstallers(BackgroundWorker bgwWorker, XmlNode xmlRoot,
            ref bool bProcessPatches, ref bool bProcessPlugins)
        {
            bool bContinue = true;
            AssemblyUtil assy = AssemblyUtil.Instance;
            bool bPatchOldVersions = false;
            bool bPatchPluginsVersions = false;
            // A missing or unparsable PatchOldVersions means false. By default, once a newer
            // installer is listed, patches are skipped for the outdated install.
            if (!(xParse.getChildElementBoolean(xmlRoot, "PatchOldVersions", ref bPatchOldVersions)))
            {
                bPatchOldVersions = false;
            }
            if (!(xParse.getChildElementBoolean(xmlRoot, "PatchPluginsOldVersions", ref bPatchPluginsVersions)))
            {
                bPatchPluginsVersions = false;
            }
            bProcessPatches = true;
            bProcessPlugins = true;
            XmlNodeList sInstallers = xmlRoot.SelectNodes("Installer");
            if (sInstallers != null)
            {
                foreach (XmlNode xNode in sInstallers)
                {
                    Version vInstallVersion = new Version(0, 0, 0, 0);
                    Version vSynergyVersion = new Version(0, 0, 0, 0);
                    // Negative means the installed side is older than the installer's Version, or
                    // otherwise needs it (see comparePatchVersion).
                    if (comparePatchVersion(xNode, ref vInstallVersion, ref vSynergyVersion) < 0)
                    {
                        // Each outdated installer overwrites both flags, so the last one found
                        // decides.
                        bProcessPatches = bPatchOldVersions;
                        bProcessPlugins = bPatchPluginsVersions;
                        bool bVersionMinimumReached = false;
                        String str = xParse.getChildElementText(xNode, "MinimumVersion", true);
                        if (str != null)
                        {
                            Version vMinVersion = new Version(str);
                            if (vSynergyVersion.CompareTo(vMinVersion) < 0)
                            {
                                bVersionMinimumReached = true;
                            }
                        }
                        String strName = xParse.getChildElementText(xNode, "ComponentName", false);
                        String strNotesURL = xParse.getChildElementText(xNode, "NotesURL", false);
                        dlgUpdateFound dlgUpdate = new dlgUpdateFound(strName, vSynergyVersion.ToString(),
                            vInstallVersion.ToString(), bVersionMinimumReached, strNotesURL);
                        // The dialog goes to the UI thread with this worker thread in its Tag. The
                        // worker then suspends itself and stays stopped until the thread in the
                        // Tag is resumed. Only after that is DialogResult read.
                        Thread thisThread = Thread.CurrentThread;
                        dlgUpdate.Tag = thisThread;
                        bgwWorker.ReportProgress((int)UpdateStatus.FOUND_INSTALLER, dlgUpdate);
                        thisThread.Suspend();
                        DialogResult result = dlgUpdate.DialogResult;
                        // Any result other than OK leaves bContinue true and moves on to the next
                        // installer.
                        if (result == DialogResult.OK)
                        {
                            if (bgwWorker != null)
                            {
                                String strMsg = String.Format(Resources.MSG_DOWNLOADING_INSTALLER, strName);
                                bgwWorker.ReportProgress((int)UpdateStatus.DLOAD_INSTALLER, strMsg);
                            }
                            // processInstaller returns false once it has launched a downloaded
                            // installer. That ends this loop and the whole update run.
                            bContinue = processInstaller(xNode);
                        }
                    }
                    if (!bContinue)
                    {
                        break;
                    }
                }
            }
            return bContinue;
        }

        /// <summary>
        /// Builds the local file name from the last URL segment. .exe and .msi names are kept, and
        /// .egp is renamed to .exe and marked for decryption. For example, ".../Setup.egp" is saved
        /// as "Setup.exe" in the Internet cache folder. Any other extension downloads nothing.
        /// </summary>
        private bool processInstaller(XmlNode nodeInstaller)
        {
            bool bContinue = true;
            bool bDownloaded = false;
            String strURL = xParse.getChildElementText(nodeInstaller, "InstallerURL", true);
            String strFullFilePath = null;
            if (strURL != null)
            {
                int fileNameIndex = strURL.LastIndexOf('/');
                // The slash must not be the first character and must have at least one character
                // after it, so the URL must end in a file name.
                if (fileNameIndex > 0 && fileNameIndex < (strURL.Length - 1))
                {
                    String strFile = strURL.Substring(fileNameIndex + 1);
                    int extensionIndex = strFile.LastIndexOf(".");
                    // A dot at position 0 or at the end means there is no usable extension.
                    if (extensionIndex > 0 && extensionIndex < (strFile.Length - 1))
                    {
                        String strExtension = strFile.Substring(extensionIndex + 1).ToLower();
                        bool bIsEgpFile = false;
                        if (strExtension.CompareTo("egp") == 0)
                        {
                            strFile = String.Format("{0}.exe", strFile.Substring(0, extensionIndex));
                            bIsEgpFile = true;
                        }
                        else if (!(strExtension.CompareTo("exe") == 0 || strExtension.CompareTo("msi") == 0))
                        {
                            strFile = null;
                        }
                        if (strFile != null)
                        {
                            String strCacheDir = System.Environment.GetFolderPath(
                                System.Environment.SpecialFolder.InternetCache).ToString();
                            strFullFilePath = String.Format("{0}\\{1}", strCacheDir, strFile);
                            bDownloaded = downloadPatch(strURL, strFullFilePath, bIsEgpFile);
                        }
                    }
                }
            }
            // A failed download shows an error but returns true, so the remaining installers and
            // steps still run.
            if (!bDownloaded)
            {
                String strTitle = Resources.TITLE_DOWNLOAD_FAILED;
                String strMsg = Resources.MSG_DOWNLOAD_FAILED;
                MessageBox.Show(strMsg, strTitle, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            else
            {
                // After a successful download the installer is started elevated and false is
                // returned, so the caller stops all further update work.
                bContinue = false;
                BootCommon.Instance.runAsAdmin(strFullFilePath, null, 0);
            }
            return bContinue;
        }

        // Update XML Nodes
        private bool processPatches(BackgroundWorker bgwWorker, XmlNode xmlRoot,
            bool bDeveloperMode, bool bCheckOnly)
        {
            bool bContinue = true;
            AssemblyUtil assy = AssemblyUtil.Instance;
            XmlNodeList sPatches = xmlRoot.SelectNodes("Patch");
            if (sPatches != null)
            {
                // Read once before the loop, so every applicable patch is judged against the same
                // framework-loaded and admin state.
                bool bIsFrameworkLoaded = assy.isFrameworkLoaded();
                bool bHaveAdminRights = BootCommon.Instance.haveAdminRights();  
                foreach (XmlNode xNode in sPatches)
                {
                    Version vPatchVersion = new Version(0, 0, 0, 0);
                    Version vSynergyVersion = new Version(0, 0, 0, 0);
                    if (comparePatchVersion(xNode, ref vPatchVersion, ref vSynergyVersion) < 0)
                    {
                        // A check-only run stops at the first applicable patch and returns false
                        // to say an update exists. No files are touched.
                        if (bCheckOnly)
                        {
                            bContinue = false;
                            break;
                        }
                        // With the framework already loaded, the user is asked to restart and the
                        // loop ends. bContinue stays true, so plugin processing still runs.
                        if (bIsFrameworkLoaded)
                        {
                            String strTitle = Resources.TITLE_PATCH_AVAILABLE;
                            String strMsg = Resources.MSG_PATCH_AVAILABLE_RESTART;
                            MessageBox.Show(strMsg, strTitle, MessageBoxButtons.OK, MessageBoxIcon.Information);
                            break;
                        }
                        else if (bHaveAdminRights)
                        {
                            // With admin rights, each applicable patch is applied in place. The
                            // result of processPatch is not used.
                            processPatch(bgwWorker, xNode);
                        }
                        else
                        {
                            // Without admin rights, the elevated SynergyUpdater.exe in the
                            // application directory is launched, with "-dev" in developer mode,
                            // and this run stops.
                            bContinue = false;
                            String strTitle = Resources.TITLE_PATCH_AVAILABLE;
                            String strMsg = Resources.MSG_PATCH_AVAILABLE_UAC;
                            MessageBox.Show(strMsg, strTitle, MessageBoxButtons.OK, MessageBoxIcon.Information);
                            String strPath = Path.Combine(AssemblyUtil.Instance.GetApplicationDirectory(), "SynergyUpdater.exe");
                            String strParams = (bDeveloperMode) ? "-dev" : null;
                            BootCommon.Instance.runAsAdmin(strPath, strParams, 0);
                            break;
                        }
                    }
                }
            }
            return bContinue;
        }

        private bool processPatch(BackgroundWorker bgwWorker, XmlNode nodePatch)
        {
            bool bRunSynergyAgain = false;
            String strURL = xParse.getChildElementText(nodePatch, "PatchURL", true);
            String strLocalFile = xParse.getChildElementText(nodePatch, "LocalFile", true);
            String strDescription = xParse.getChildElementText(nodePatch, "Description", true);
            if (strURL != null && strLocalFile != null)
            {
                if (strDescription != null)
                {
                    String strMsg = String.Format(Resources.MSG_DOWNLOADING_PATCH, strDescription);
                    bgwWorker.ReportProgress((int)UpdateStatus.DLOAD_PATCH, strMsg);
                }
                String strFullFilePath = Path.Combine(AssemblyUtil.Instance.GetApplicationDirectory(), strLocalFile);
                String strTempPath = strFullFilePath + ".bak";
                // A leftover backup is deleted first. If that deletion fails, the check below
                // skips this patch, so an existing backup is never overwritten.
                if (File.Exists(strTempPath))
                {
                    try
                    {
                        File.Delete(strTempPath);
                    }
                    catch (Exception)
                    {
                        // ignore errors, they must go through the backup mechanism
                    }
                }
                if (!File.Exists(strTempPath))
                {
                    try
                    {
                        // A failed move is caught. The condition below then decides whether to go
                        // on.
                        File.Move(strFullFilePath, strTempPath);
                    }
                    catch (Exception)
                    {
                    }
                    // Continues when the original has been moved aside, or when there was no
                    // original (a first install). If the original is still in place without a
                    // backup, nothing is downloaded.
                    if (File.Exists(strTempPath) || !File.Exists(strFullFilePath))
                    {
                        // The ".egp" ending is matched case-insensitively and selects decryption
                        // plus decompression in downloadPatch.
                        bool bIsEgpFile = strURL.EndsWith(".egp", true, null);
                        bRunSynergyAgain = downloadPatch(strURL, strFullFilePath, bIsEgpFile);
                        // On failure, the partial download is removed and the backup is moved back
                        // into place.
                        if (!bRunSynergyAgain)
                        {
                            try
                            {
                                File.Delete(strFullFilePath);
                                File.Move(strTempPath, strFullFilePath);
                            }
                            catch (Exception)
                            {
                                // ignore errors, don't stop trying
                            }
                        }
                    }
                }
            }
            return bRunSynergyAgain;
        }


        private int comparePatchVersion(XmlNode node, ref Version vPatchVersion, ref Version vCompareVersion)
        {
            int nCompare = 0;               // 0 = equal, < 0 installed is older, > 0 installed is newer
            AssemblyUtil assy = AssemblyUtil.Instance;
            String strXVersion = xParse.getChildElementText(node, "Version", true);
            if (strXVersion != null)
            {
                String strFileCompare = xParse.getChildElementText(node, "CompareFile", true);
                bool bInstallIfMissing = false;
                vPatchVersion = new Version(strXVersion);
                if (!(xParse.getChildElementBoolean(node, "InstallIfMissing", ref bInstallIfMissing)))
                {
                    bInstallIfMissing = false;
                }
                if (strFileCompare == null)
                {
                    nCompare = vSynergyVersion.CompareTo(vPatchVersion);
                    vCompareVersion = vSynergyVersion;
                }
                else
                {
                    String strFile = Path.Combine(assy.GetApplicationDirectory(), strFileCompare);
                    if (!File.Exists(strFile))
                    {
                        nCompare = (bInstallIfMissing) ? -1 : 1;
                    }
                    else
                    {
                        long fileSize = -1;
                        if (!(xParse.getChildElementLong(node, "CompareSize", ref fileSize)))
                        {
                            fileSize = -1;
                        }
                        // CompareSize makes the check size-based: any difference in length counts
                        // as outdated, and a version is never read.
                        if (fileSize > 0)
                        {
                            try
                            {
                                FileInfo fileInfo = new FileInfo(strFile);
                                if (fileInfo != null)
                                {
                                    nCompare = (fileInfo.Length != fileSize) ? -1 : 0;
                                }
                            }
                            catch (Exception)
                            {
                            }
                        }
                        else
                        {
                            // If no assembly version can be read, nCompare stays 0 and the node
                            // does not apply.
                            Version vLocal = assy.getAssemblyVersion(strFile);
                            if (vLocal != null)
                            {
                                vCompareVersion = vLocal;
                                nCompare = vLocal.CompareTo(vPatchVersion);
                            }
                        }
                    }
                }
            }
            // Require entries can only veto an applicable node. Any failed check forces 1, so the
            // node does not apply.
            if (nCompare < 0)
            {
                // validate required files and versions
                XmlNodeList xNodes = node.SelectNodes("Require");
                if (xNodes != null)
                {
                    foreach (XmlNode xNode in xNodes)
                    {
                        // A Require without RequireFile is ignored. One without RequireVersion
                        // only needs the file to exist.
                        String strFileRequire = xParse.getChildElementText(xNode, "RequireFile", true);
                        if (strFileRequire != null)
                        {
                            String strFile = Path.Combine(assy.GetApplicationDirectory(), strFileRequire);
                            if (!File.Exists(strFile))
                            {
                                nCompare = 1;
                                break;
                            }
                            String strVersion = xParse.getChildElementText(xNode, "RequireVersion", true);
                            if (strVersion != null)
                            {
                                Version vRequired = new Version(strVersion);
                                Version vRequireFile = assy.getAssemblyVersion(strFile);
                                if (vRequireFile == null)
                                {
                                    nCompare = 1;
                                    break;
                                }
                                bool bRequireExact = false;
                                if (!(xParse.getChildElementBoolean(xNode, "RequireExactVersion", ref bRequireExact)))
                                {
                                    bRequireExact = false;
                                }
                                if (bRequireExact)
                                {
                                    if (vRequireFile.CompareTo(vRequired) != 0)
                                    {
                                        nCompare = 1;
                                        break;
                                    }
                                    else
                                    {
                                        continue;
                                    }
                                }
                                else if (vRequireFile.CompareTo(vRequired) < 0)
                                {
                                    nCompare = 1;
                                    break;
                                }
                            }
                        }
                    }
                }
            }
            return nCompare;
        }

        /// <summary>
        /// Streams the URL into strLocalFileName, creating its directory if needed. Returns true
        /// only when the whole body has been written. Any exception returns false after closing the
        /// file and the response, which can leave a partial file for the caller to delete.
        /// </summary>
        private bool downloadPatch(String strURL, String strLocalFileName, bool bEncGzipFile)
        {
            Stream outStream = null;
            HttpWebResponse httpResponse = null;
            bool bFileOpen = false;
            bool bSuccess = false;
            try
            {
                String strDirName = Path.GetDirectoryName(strLocalFileName);
                // GetDirectoryName returns null for a root path. In that case, or when the
                // directory cannot be created, nothing is downloaded and false is returned.
                if (strDirName != null)
                {
                    if (!Directory.Exists(strDirName))
                    {
                        try
                        {
                            Directory.CreateDirectory(strDirName);
                        }
                        catch (Exception)
                        {
                            // Ignore Error
                        }
                    }
                    if (!Directory.Exists(strDirName))
                    {
                        strDirName = null;
                    }
                }
                if (strDirName != null)
                {
                    HttpWebRequest httpRequest = (HttpWebRequest)WebRequest.Create(strURL);
                    httpResponse = (HttpWebResponse)httpRequest.GetResponse();
                    Stream httpStream = httpResponse.GetResponseStream();
                    // The response body is decrypted first and then gunzipped, using the algorithm
                    // that Crypto builds from this URL.
                    if (bEncGzipFile)
                    {
                        SymmetricAlgorithm crypto = Crypto.Instance.createSymmetricCrypto(strURL);
                        CryptoStream cryptoStream = new CryptoStream(httpStream, crypto.CreateDecryptor(), CryptoStreamMode.Read);
                        GZipStream gzipStream = new GZipStream(cryptoStream, CompressionMode.Decompress);
                        httpStream = gzipStream;
                    }
                    // FileMode.Create overwrites any existing file, and FileShare.None keeps it
                    // exclusive while it is written.
                    outStream = new FileStream(strLocalFileName, FileMode.Create, FileAccess.Write, FileShare.None);
                    bFileOpen = true;
                    // Copies in 2048-byte chunks until Read returns 0. Only buffLen bytes of the
                    // buffer are ever filled.
                    int buffLen = 2048;
                    byte[] buff = new byte[buffLen + 1];
                    int bytesRead = httpStream.Read(buff, 0, buffLen);
                    while (bytesRead > 0)
                    {
                        outStream.Write(buff, 0, bytesRead);
                        bytesRead = httpStream.Read(buff, 0, buffLen);
                    }
                    outStream.Flush();
                    outStream.Close();
                    bFileOpen = false;
                    httpStream.Close();
                    httpResponse.Close();
                    bSuccess = true;
                }
            }
            catch (Exception)
            {
                if (bFileOpen)
                {
                    outStream.Close();
                }
                if (httpResponse != null)
                {
                    httpResponse.Close();
                }
            }
            return bSuccess;
        }

        /// <summary>
        /// Returns the root element of the mode's update document, or null if it cannot be loaded.
        /// </summary>
        public XmlNode GetUpdateInfoXml(bool isDevelopmentMode)
        {
            var strURL = GetUpdateXmlUrl(isDevelopmentMode);
            return GetUpdateInfoXml(strURL);
        }

        private XmlNode GetUpdateInfoXml(String strURL)
        {
            XmlNode synergyUpdate = null;
            try
            {
                XmlDocument xmlDocument = new XmlDocument();
                // With no resolver, external DTDs and entities referenced by the document are not
                // fetched.
                xmlDocument.XmlResolver = null;
                xmlDocument.Load(strURL);
                synergyUpdate = xmlDocument.DocumentElement;
            }
            catch (Exception)
            {
                // Any network or parse error becomes null, which callers treat as "no updates".
                synergyUpdate = null;
            }
            return synergyUpdate;
        }


    }
}
