/*
 * Maps file names onto two local folders, a main one and a backup one, with the isBackup flag
 * choosing which folder saving, listing and existence checks use. Loading always reads from the
 * main folder.
 */
namespace GaldaLor.Synergy.MyPortfolio.Model {
	using System.Collections.Generic;
	using System.IO;

	public class StoresNamedFilesInLocalDirectory : IStoreNamedFiles {
	    private readonly string folderPath;
	    private readonly string backupFolderPath;

        public StoresNamedFilesInLocalDirectory(string folderPath, string backupFolderPath) {
            this.folderPath = folderPath;
            this.backupFolderPath = backupFolderPath;
        }

        private string GetFolder(bool isBackup) {
            return isBackup ? backupFolderPath : folderPath;
        }

        private string GetFullPath(string fileName) {
            return Path.Combine(folderPath, fileName);
        }

        public void SaveToFile(string fileName, byte[] contents, bool isBackup) {
            File.WriteAllBytes(Path.Combine(GetFolder(isBackup), fileName), contents);
        }

        public byte[] LoadFromFile(string fileName) {
            return File.ReadAllBytes(GetFullPath(fileName));
        }

        /// <summary>
        /// Returns full paths, not bare names, so callers match with Contains and pass results
        /// straight to File APIs.
        /// </summary>
        public IEnumerable<string> GetFileNames(bool isBackup) {
            return Directory.EnumerateFiles(GetFolder(isBackup));
        }

        public bool HasFileNamed(string fileName, bool isBackup) {
            return File.Exists(Path.Combine(GetFolder(isBackup), fileName));
        }
	}
}
