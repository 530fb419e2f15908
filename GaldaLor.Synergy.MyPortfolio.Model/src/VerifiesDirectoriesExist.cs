/*
 * Static wrapper that reports whether a directory exists at the path.
 */
namespace GaldaLor.Synergy.MyPortfolio.Model {
	using System.IO;

	public static class VerifiesDirectoriesExist {
		public static bool DirectoryExists(string path) { return Directory.Exists(path); }
	}
}
