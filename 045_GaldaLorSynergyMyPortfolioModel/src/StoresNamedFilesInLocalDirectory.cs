namespace GaldaLor.Synergy.MyPortfolio.Model {
	using System.Collections.Generic;
	using System.IO;

	public class StoresNamedFilesInLocalDirectory : IStoreNamedFiles {
	    private readonly string folderPath;

        public StoresNamedFilesInLocalDirectory(string folderPath) {
            this.folderPath = folderPath;
        }

        private string GetFullPath(string fileName) {
            return Path.Combine(folderPath, fileName);
        }

        public void SaveToFile(string fileName, byte[] contents) {
            File.WriteAllBytes(GetFullPath(fileName), contents);
        }

        public byte[] LoadFromFile(string fileName) {
            return File.ReadAllBytes(GetFullPath(fileName));
        }

        public IEnumerable<string> GetFileNames() {
            return Directory.EnumerateFiles(folderPath);
        }

        public bool HasFileNamed(string fileName) {
            return File.Exists(GetFullPath(fileName));
        }
	}
}
