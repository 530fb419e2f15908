/*
 * Reads key/value settings from AppPath.xml in the plugin's data folder beside the executable and
 * turns them into strings or absolute paths. Both lookups reload and scan the file on every call,
 * match keys without regard to case, and return an empty string when nothing matches or reading
 * fails. Paths are built by plain string concatenation onto either the executable's folder or the
 * user's application-data folder.
 */
using System;
using System.IO;
using System.Configuration;
using System.Windows.Forms;
using System.Xml;


namespace BRANOVEL.BML
{
    
    public class PathManager
    {
        #region Global Variables
        /// <summary>
        /// Computed once when the type loads, from the running executable, so every relative lookup
        /// starts from the host application's folder.
        /// </summary>
        public static  FileInfo executableFileInfo = new FileInfo(Application.ExecutablePath);
        public static string executableFilePath = executableFileInfo.Directory.FullName;
        public static string dataSpecialFolder = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData);
        #endregion

        public static string getTagValue(string tagType)
        {
            string filePath = "";

            try
            { 
              
                ConfigXmlDocument configXML = new ConfigXmlDocument();
                configXML.Load(executableFilePath +"/plugins/Hardware Universe/Data/AppPath.xml");
                XmlNodeList configNodes = configXML.GetElementsByTagName("add");
                // The loop never breaks, so when several add elements share a key, the last one
                // with a non-empty value wins.
                for (int configIndex = 0; configIndex <= configNodes.Count - 1; configIndex++)
                {
                    // An add element with no key or value attribute throws here; the catch logs it
                    // and returns the value found so far, or an empty string.
                    if (configNodes.Item(configIndex).Attributes["key"].Value != "")
                    {
                        if ((configNodes.Item(configIndex).Attributes["key"].Value.ToLower() == tagType.ToLower()))
                        {
                            if (configNodes.Item(configIndex).Attributes["value"].Value != "")
                            {
                                filePath = configNodes.Item(configIndex).Attributes["value"].Value;
                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                BaseExceptions.WriteExceptionLog(ex);
            }

            return filePath;
        }

        public static string getfilePath(string pathType, bool IsSpecialFolder=false)
        {
            string filePath = "";
            string value = pathType;

            try
            {
                ConfigXmlDocument ConfigXML = new ConfigXmlDocument();
                ConfigXML.Load(executableFilePath + "/plugins/Hardware Universe/Data/AppPath.xml");
                XmlNodeList ConfigNodes = ConfigXML.GetElementsByTagName("add");
                for (int i = 0; i <= ConfigNodes.Count - 1; i++)
                {
                    if (ConfigNodes.Item(i).Attributes["key"].Value != "")
                    {
                        if ((ConfigNodes.Item(i).Attributes["key"].Value.ToLower() == value.ToLower()))
                        {
                            if (ConfigNodes.Item(i).Attributes["value"].Value != "")
                            {
                                // For example, the value "/Logs/ex.xml" gives the application-data
                                // path followed by "/Logs/ex.xml", and the folder ending at
                                // "/Logs" is created; a value with no '/' makes Substring throw
                                // after filePath has already been set.
                                if (IsSpecialFolder)
                                {
                                    filePath =dataSpecialFolder+ ConfigNodes.Item(i).Attributes["value"].Value;
                                    string folderpath = filePath.Substring(0, filePath.LastIndexOf("/"));
                                    if (!Directory.Exists(folderpath))
                                        Directory.CreateDirectory(folderpath);
                                }
                                else
                                { 
                                    filePath = executableFilePath + ConfigNodes.Item(i).Attributes["value"].Value;
                                }
                            }
                            else
                            {
                                // A matching key with an empty value yields the executable's
                                // folder itself.
                                filePath = executableFilePath;
                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            {

                BaseExceptions.WriteExceptionLog(ex);
            }

            return filePath;
        }
    }
}
