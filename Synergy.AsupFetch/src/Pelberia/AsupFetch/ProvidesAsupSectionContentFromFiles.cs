/*
 * Serves bundle sections from the text files of one folder, one section per file. The first call
 * that needs it scans the folder once and maps each section name to a file path, so files added or
 * removed later are not seen. Section text is read whole from disk on each request, and the base
 * class caches it. The generation date is taken from the SYSCONFIG-A file when it exists.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Collections;
using System.IO;

namespace Pelberia.AsupFetch
{
    public class ProvidesAsupSectionContentFromFiles : ProvidesAsupSectionContentBase
    {
        private Dictionary<string, string> sectionPathMap;

        public ProvidesAsupSectionContentFromFiles(string folderPath)
        {
            FolderPath = folderPath;
        }

        public string FolderPath { get; private set; }

        protected override string GetProviderNoun()
        {
            return "files";
        }

        protected override IEnumerable<string> GetAvailableSectionNames()
        {
            BuildSectionPathMapIfNecessary();

            return sectionPathMap.Keys.AsEnumerable();
        }

        protected override string GetSectionContentByName(string name)
        {
            BuildSectionPathMapIfNecessary();

            if (sectionPathMap.ContainsKey(name))
            {
                // Opened read-only and read to the end on every call; a file deleted after the
                // scan throws here.
                using (FileStream fileStream = new FileStream(sectionPathMap[name], FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
                {
                    using (StreamReader streamReader = new StreamReader(fileStream))
                    {
                        return streamReader.ReadToEnd();
                    }
                }
            }

            // Unknown names give null rather than an exception.
            return null;
        }

        private void BuildSectionPathMapIfNecessary()
        {
            if (sectionPathMap != null)
            {
                return;
            }

            sectionPathMap = new Dictionary<string, string>();

            // Only the folder itself is scanned, not subfolders, and a missing folder throws here
            // on first use rather than in the constructor.
            foreach (FileInfo fileInformation in new DirectoryInfo(FolderPath).GetFiles())
            {
                // Only files with no extension or exactly ".txt" or ".TXT" qualify, so ".Txt" is
                // skipped.
                if (string.IsNullOrEmpty(fileInformation.Extension) || fileInformation.Extension.Equals(".txt") || fileInformation.Extension.Equals(".TXT"))
                {
                    // Names are upper-cased, so "sysconfig-a.txt" and "SYSCONFIG-A" share a key
                    // and the file enumerated last wins.
                    sectionPathMap[GetSectionName(fileInformation)] = fileInformation.FullName;
                }
            }
        }

        private static string GetSectionName(FileInfo file)
        {
            // Example: "asup_info.txt" becomes "ASUP_INFO" and is returned as "asup_info", while
            // "sysconfig-a" becomes "SYSCONFIG-A".
            string sectionName = Path.GetFileNameWithoutExtension(file.Name).ToUpper();

            if (sectionName.Equals("ASUP_INFO"))
            {
                return sectionName.ToLower();
            }

            return sectionName;
        }

        protected override string GetDistinctUserFriendlyIdentifier()
        {
            return FolderPath;
        }

        protected override string GetShortUserFriendlyIdentifier()
        {
            // Gives the folder's own name: "C:\bundles\case1" yields "case1", with or without a
            // trailing separator.
            return new DirectoryInfo(FolderPath).Name;
        }

        protected override DateTime GetGenerationDate()
        {
            BuildSectionPathMapIfNecessary();

            if (sectionPathMap.ContainsKey("SYSCONFIG-A"))
            {
                return File.GetCreationTime(sectionPathMap["SYSCONFIG-A"]);
            }

            // Without SYSCONFIG-A the current time is returned, so the value changes from call to
            // call.
            return DateTime.Now;
        }

        protected override string GetDisplayableComment()
        {
            return "Fetched from local files";
        }
    }
}
