/*
 * Reads report sections from a zipped diagnostics bundle, mapping each archive entry to a section
 * name. The constructor scans the archive once, extracting only the sysconfig -a and asup_info
 * sections and recording every other section with a null placeholder. The first request for a
 * placeholder reopens the archive and extracts everything. Construction fails with
 * ArgumentException when the archive can't be read or lacks the expected sections.
 */
using Ionic.Zip;
using Synergy.AsupFetch.Properties;
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;

namespace Synergy.AsupFetch
{
    public class ProvidesAsupSectionContentFromZipFile : ProvidesAsupSectionContentFromFilesystem
    {
        public ProvidesAsupSectionContentFromZipFile(string filename)
        {
            FileName = filename; //For use by methods called from constructor
            // Falls back to the file's creation time. UpdateCache replaces it with the sysconfig
            // -a entry's own timestamp when it finds that entry.
            generationDate = File.GetCreationTime(filename);
            ScanZipFileUpdatingCacheAndSettingErrorMessage(filename);
            const string SYSCONFIG_A = "SYSCONFIG-A";
            const string ASUP_INFO = "asup_info";
            if (!contentCache.ContainsKey(SYSCONFIG_A) && !contentCache.ContainsKey(ASUP_INFO))
                throw new ArgumentException(Resources.FileHasNoAsupContentMessage);
        }

        /// <summary>
        /// Any failure while reading, including the flag check below, is rethrown as
        /// ArgumentException with the failure as its inner exception, so callers see one exception
        /// type for every bad archive.
        /// </summary>
        private void ScanZipFileUpdatingCacheAndSettingErrorMessage(string filename)
        {
            const string SYSCONFIG_A = "SYSCONFIG-A";
            const string ASUP_INFO = "asup_info";
            contentCache = new Dictionary<string, string>();
            fileNameCache = new Dictionary<string, string>();
            try
            {
                // Need to get, at minimum, the sysconfig -a section, and to set the doesContainValidAsupFiles flag
                UpdateCache(sectionName => (sectionName.Equals(SYSCONFIG_A) || sectionName.Equals(ASUP_INFO)));
                // See if we found what we need
                if (!doesContainValidAsupFiles)
                    throw new ArgumentException(ErrorMessage);
            }
            catch (Exception ex)
            {
                throw new ArgumentException(string.IsNullOrEmpty(ErrorMessage) ? ex.Message : ErrorMessage, ex);
            }
        }

        protected override IEnumerable<string> GetAvailableSectionNames()
        {
            return contentCache.Keys;
        }

        protected override string GetSectionContentByName(string name)
        {
            // Only names found by the scan are keys, so any other name makes the indexer throw
            // KeyNotFoundException. Extracted text is never null because ReadToEnd returns an
            // empty string at worst. After one full reload every entry therefore holds text, and
            // later calls never reopen the archive.
            var initialContent = contentCache[name];
            if (initialContent == null) // We haven't gotten it yet
                UpdateCache(sectionName => true); // So cache the content of every section
            return contentCache[name];
        }

        /// <summary>
        /// Opens the archive afresh on each call and disposes it afterwards. When several entries
        /// map to the same section name, the later entry in the archive overwrites the earlier one.
        /// A filtered-out section keeps content it already has instead of being reset to null, so
        /// text extracted by the partial scan survives later scans.
        /// </summary>
        private void UpdateCache(Func<string, bool> filter)
        {
            const string SYSCONFIG_A = "SYSCONFIG-A";
            const string SYSCONFIG_A_EXT = "SYSCONFIG-A.txt";

            using (ZipFile zip = ZipFile.Read(FileName))
            {
                foreach (ZipEntry entry in zip)
                {
                    var currentSectionName = DealsWithAsupSectionFileNames.GetSectionName(entry.FileName);
                    if (currentSectionName.Equals(SYSCONFIG_A) || currentSectionName.Equals(SYSCONFIG_A_EXT))
                    {
                        doesContainValidAsupFiles = true;
                        generationDate = entry.CreationTime;
                    }

                    // We always update the NAME cache
                    fileNameCache[currentSectionName] = entry.FileName;
                    // We only add or update the CONTENT cache if the section meets the filter
                    if (filter(currentSectionName))
                        contentCache[currentSectionName] = entry.ExtractToString();
                    else if (!contentCache.ContainsKey(currentSectionName))
                        contentCache[currentSectionName] = null;
                }
            }
        }

        protected override string GetDistinctUserFriendlyIdentifier()
        {
            return FileName;
        }

        protected override string GetShortUserFriendlyIdentifier()
        {
            return Path.GetFileName(FileName);
        }

        protected override DateTime GetGenerationDate()
        {
            return generationDate;
        }

        protected override string GetDisplayableComment()
        {
            return "Fetched from bundle file";
        }

        protected override string GetProviderNoun()
        {
            return "bundle file";
        }

        public static string OpenFileDialogFilter
        {
            get { return "Asup Bundle File (*.bundle; *.zip)|*.bundle;*.zip"; }
        }

        private Dictionary<string, string> contentCache;
        private Dictionary<string, string> fileNameCache;
        private DateTime generationDate;
        private bool doesContainValidAsupFiles = false;
    }
}
