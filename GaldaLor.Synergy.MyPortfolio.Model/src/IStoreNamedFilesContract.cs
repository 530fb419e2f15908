/*
 * Stub implementing IStoreNamedFiles: saving does nothing, loading and listing return null, and
 * HasFileNamed always reports true.
 */
namespace GaldaLor.Synergy.MyPortfolio.Model {
	using System.Collections.Generic;
    
	internal abstract class IStoreNamedFilesContract : IStoreNamedFiles {
		
		public void SaveToFile(string fileName, byte[] contents) {}
		public byte[] LoadFromFile(string fileName) { return null; }
		public IEnumerable<string> GetFileNames() { return null; }
		public bool HasFileNamed(string fileName) { return true; }
	}
}
