/*
 * Serves sections from a folder in which each .txt or extensionless file holds one section, named
 * after the file. The constructor indexes the folder once and rejects a folder without SYSCONFIG-A
 * by throwing ArgumentException, which the provider chooser treats as not a match. A file's
 * content is read from disk only when its section is first requested.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.IO;

namespace Synergy.AsupFetch
{
    public class ProvidesAsupSectionContentFromDirectory : ProvidesAsupSectionContentFromFilesystem
    {
        private Dictionary<string, string> sectionPathMap;
        
        public ProvidesAsupSectionContentFromDirectory(String folderPath)
        {
            FolderPath = folderPath;
            
            BuildSectionPathMap();
            // SYSCONFIG-A is also the file whose creation time gives the generation date.
            if (!sectionPathMap.ContainsKey("SYSCONFIG-A")) {
                throw new ArgumentException(Properties.Resources.SysConfigAFileMissingMessage);
            }
            
        }

        public String FolderPath { get; private set; }
        
        protected override String GetProviderNoun()
        {
            return Properties.Resources.FilesProviderNoun;
        }

        protected override IEnumerable<String> GetAvailableSectionNames()
        {
            return sectionPathMap.Keys.AsEnumerable();
        }

        protected override String GetSectionContentByName(string name)
        {
            // An unknown name gives null rather than throwing.
            if (sectionPathMap.ContainsKey(name)) {
                using (FileStream sectionStream = new FileStream(sectionPathMap[name], FileMode.Open, FileAccess.Read, FileShare.ReadWrite)) {
                    using (StreamReader reader = new StreamReader(sectionStream)) {
                        return reader.ReadToEnd();
                    }
                }
            } else {
                return null;
            }
        }

        private void BuildSectionPathMap()
        {
            // The guard keeps the map from being built more than once.
            if (sectionPathMap != null) {
                return;
            }
            sectionPathMap = new Dictionary<string, string>();
            DirectoryInfo directoryInfo = new DirectoryInfo(FolderPath);
            foreach (FileInfo file in directoryInfo.GetFiles()) {
                // Only files with no extension, or with exactly .txt or .TXT, pass;
                // SYSCONFIG-A.Txt and MESSAGES.gz, for example, are skipped.
                if (!String.IsNullOrEmpty(file.Extension) && !file.Extension.Equals(".txt") && !file.Extension.Equals(".TXT")) {
                    continue;
                }
                
                string sectionName = DealsWithAsupSectionFileNames.GetSectionName(file);
                // When two files map to one name, such as SYSCONFIG-A and SYSCONFIG-A.txt, only
                // the one listed last is kept.
                sectionPathMap[sectionName] = file.FullName;
            }
        }

        
        protected override String GetDistinctUserFriendlyIdentifier()
        {
            return FolderPath;
        }
        
        protected override String GetShortUserFriendlyIdentifier()
        {
            // Returns the last component of the folder path.
            return Path.GetFileName(FolderPath);
        }
        
        protected override DateTime GetGenerationDate()
        {
            return File.GetCreationTime(sectionPathMap["SYSCONFIG-A"]);
        }
        
        protected override String GetDisplayableComment()
        {
            return Properties.Resources.FetchedFromLocalFilesComment;
        }

        public static String OpenFileDialogFilter{
            get {
                // The description and the patterns are separated by |, and the patterns from each
                // other by ;.
                return @"SYSCONFIG-A and other section files)|SYSCONFIG-A;SYSCONFIG-A.*";
            }
        }
    }
}
