/*
 * Static helpers for this assembly's file-path resources and context help.
 * GetResourcesFromAssembly lists every value in the embedded FilePath resource. The context help
 * table is read from XML under the base path on the first read of getContextHelpData and kept in a
 * static field for the rest of the process.
 */
using System;
using System.Collections.Generic;
using System.IO;
using GaldaLor.eSOW.Library;
using GaldaLor.eSOW.Entity;
using System.Reflection;
using System.Resources;
using System.Collections;
using GaldaLor.eSOW.Schema;

namespace GaldaLor.eSOW.Manager
{
    public class MiscInfoManager
    {
        private static HelpContext helpContext;

        public static MiscInfo miscInfoEntity = new MiscInfo();

        public static List<string> GetResourcesFromAssembly()
        {
            try
            {
                List<string> resourceList = new List<string>();

                Assembly myAssembly = Assembly.GetExecutingAssembly();

                string[] resourceNames;
                ResourceManager resManager;
                resourceNames = myAssembly.GetManifestResourceNames();

                // The manifest name of the embedded FilePath resource. ResourceReader enumerates
                // all its entries, and only the values are collected, in the reader's order.
                string resourceName = "GaldaLor.eSOW.Manager.Properties.FilePath.resources";

                resManager = new ResourceManager(resourceName,
                myAssembly);

                using (Stream s = myAssembly.GetManifestResourceStream(resourceName))
                using (ResourceReader resReader = new ResourceReader(s))
                {
                IDictionaryEnumerator enumerator =
                resReader.GetEnumerator();

                while (enumerator.MoveNext())
                {
                    // ToString turns each value into text, so the list holds one string per
                    // resource entry.
                    resourceList.Add(enumerator.Value.ToString());
                }
                }

                return resourceList;

            }
            catch (Exception ex)
            {
                throw ex;

            }
        }

        private static void LoadContextHelpData()
        {
            helpContext = new HelpContext();
            // Reads plain XML from the base path, unlike the encrypted exclusion and assumption
            // files.
            helpContext.ReadXml(CONTEXT_HELP_XML_FILE_PATH);
        }

        public static HelpContext getContextHelpData
        {
            get
            {
                // The first read loads the table; later reads return the same cached object.
                if (helpContext == null)
                    LoadContextHelpData();
                return helpContext;
            }
        }

        private static string CONTEXT_HELP_XML_FILE_PATH
        {
            get
            {
                return Common.GetBasePath + Properties.FilePath.CONTEXT_HELP_XML_FILE_PATH;
            }
        }

        public static string HELP_FILE_PATH
        {
            get
            {
                return Common.GetBasePath + Properties.FilePath.HELP_FILE_PATH;
            }
        }
    }
}
