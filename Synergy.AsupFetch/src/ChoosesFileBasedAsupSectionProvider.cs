/*
 * Picks a file-system provider for a path the user chose by trying candidates in turn and keeping
 * the first one whose constructor accepts the path. An empty path, or a path that every candidate
 * rejects, leaves ChosenProvider null and sets ErrorMessage instead, so callers must check one of
 * them after construction.
 */
using System;
using System.IO;

namespace Synergy.AsupFetch
{
    public class ChoosesFileBasedAsupSectionProvider
    {
        public ChoosesFileBasedAsupSectionProvider(String path)
        {
            if (String.IsNullOrEmpty(path)) {
                ErrorMessage = "File does not exist.";
                return;
            } else if (!String.IsNullOrEmpty(path) && (File.GetAttributes(path) & FileAttributes.ReadOnly) == FileAttributes.ReadOnly) {
                ErrorMessage = "Can't open a Read-Only file";
                return;
            }
            
            // Candidates are tried in this order: the path's parent folder as a directory of
            // section files, then the file itself as one text report, then the file as a zip
            // archive. A candidate rejects the path by throwing ArgumentException.
            Func<ProvidesAsupSectionContentFromFilesystem>[] candidateInitializers = {
                () => { return new ProvidesAsupSectionContentFromDirectory(Directory.GetParent(path).FullName); },
                () => { return new ProvidesAsupSectionContentFromSingleTextFile(path); },
                () => { return new ProvidesAsupSectionContentFromZipFile(path); }
            };
            
            foreach (Func<ProvidesAsupSectionContentFromFilesystem> i in candidateInitializers) {
                try {
                    ChosenProvider = i();
                }  catch (ArgumentException) {
                    // Only ArgumentException moves on to the next candidate; any other exception
                    // leaves the constructor.
                    continue;
                }
                return;
            }
            
            ErrorMessage = Properties.Resources.DoesNotContainAsupContentMessage;
        }

        public ProvidesAsupSectionContentFromFilesystem ChosenProvider { get; private set; }
        public String ErrorMessage { get; private set; }
        
        /// <summary>
        /// Joins each provider's filter with |, which is the separator a file dialog filter string
        /// uses between description and pattern pairs.
        /// </summary>
        public static String OpenFileDialogFilter {
            get {
                String[] filterComponents = {
                    ProvidesAsupSectionContentFromZipFile.OpenFileDialogFilter,
                    ProvidesAsupSectionContentFromSingleTextFile.OpenFileDialogFilter,
                    ProvidesAsupSectionContentFromDirectory.OpenFileDialogFilter
                };
                return String.Join("|", filterComponents);
            }
        }
        
    }
}
