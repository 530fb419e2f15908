/*
 * Splits one text report into sections at header lines of the form ===== NAME ===== and keeps all
 * of them in memory. The constructor reads the whole file line by line through HandleOneLine,
 * which closes the open section at each header, and it stores the last section at the end of the
 * file. A missing file, or one without any header, throws ArgumentException, which the provider
 * chooser treats as not a match.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text.RegularExpressions;
using System.Text;
using System.IO;

namespace Synergy.AsupFetch
{
    public class ProvidesAsupSectionContentFromSingleTextFile : ProvidesAsupSectionContentFromFilesystem
    {
        /// <summary>
        /// Captures the text between the runs of equal signs, so ===== SYSCONFIG-A ===== gives
        /// SYSCONFIG-A.
        /// </summary>
        private static Regex header = new Regex(@"=====\s+(.*)\s+=====");
        private Dictionary<String, String> cache;
        private StringBuilder currentSectionContent;
        private String currentSectionName;

        public ProvidesAsupSectionContentFromSingleTextFile(String filename)
        {
            if (!File.Exists(filename)) {
                throw new ArgumentException(Properties.Resources.FileDoesNotExistMessage);
            }
            
            FileName = filename;
            cache = new Dictionary<String, String>();
            
            currentSectionName = null;
            currentSectionContent = new StringBuilder();
            using (FileStream inputFileReader = File.Open(filename, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)) {
                using (StreamReader reader = new StreamReader(inputFileReader)) {
                    while (!reader.EndOfStream) {
                        String line = reader.ReadLine();
                        HandleOneLine(line);
                    }
                    // Without this call the last section in the file would never be stored.
                    EndCurrentSection();
                }
            }
            
            // Lines before the first header are not stored, so a file made only of such lines
            // counts as empty.
            if (cache.Count < 1) {
                throw new ArgumentException(Properties.Resources.FileHasNoAsupContentMessage);
            }
        }

        /// <summary>
        /// A header ends the open section and names the next one; any other line is appended, with
        /// a newline, to the open section's text.
        /// </summary>
        public void HandleOneLine(String line)
        {
            Match m = header.Match(line);
            if (m.Success) {
                EndCurrentSection();
                currentSectionName = m.Groups[1].Value;
                return;
            }
            currentSectionContent.AppendLine(line);
        }

        public void EndCurrentSection()
        {
            if (currentSectionName != null) {
                // A repeated header name overwrites the text of the earlier section.
                cache[currentSectionName] = currentSectionContent.ToString();
            }
            // Cleared even when no section is open, which discards any text that comes before the
            // first header.
            currentSectionContent.Clear();
        }
        
        protected override IEnumerable<string> GetAvailableSectionNames()
        {
            return cache.Keys;
        }

        protected override string GetSectionContentByName(string name)
        {
            // Throws KeyNotFoundException for a name that is not in the file.
            return cache[name];
        }
        
        protected override String GetDistinctUserFriendlyIdentifier()
        {
            return FileName;
        }
        
        protected override string GetShortUserFriendlyIdentifier()
        {
            return Path.GetFileName(FileName);
        }
        
        protected override DateTime GetGenerationDate()
        {
            return File.GetCreationTime(FileName);
        }
        
        protected override String GetDisplayableComment()
        {
            return Properties.Resources.FetchedFromLocalFileComment;
        }

        protected override String GetProviderNoun()
        {
            return Properties.Resources.FileProviderNoun;
        }
        
        public static String OpenFileDialogFilter {
            get {
                return @"Single AutoSupport File (*.txt)|*.txt";
            }
        }
    }
}
