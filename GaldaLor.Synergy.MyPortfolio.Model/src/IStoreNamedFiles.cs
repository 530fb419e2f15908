/*
 * Contract for saving, loading, listing and checking for byte files identified by name.
 */
namespace GaldaLor.Synergy.MyPortfolio.Model {
	using System.Collections.Generic;

	public interface IStoreNamedFiles {
		void SaveToFile(string fileName, byte[] contents);
		byte[] LoadFromFile(string fileName);
		IEnumerable<string> GetFileNames();
		bool HasFileNamed(string fileName);
	}
}
