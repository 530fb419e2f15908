/*
 * Builds the shared file storage when composition runs: the importing constructor takes the main
 * and backup paths, creates each folder if missing, and exports the resulting local-directory
 * store under the contract name MyPortfolioFileStorage.
 */
namespace GaldaLor.Synergy.MyPortfolio.Model {
	using System.ComponentModel.Composition;
	using System.IO;

	public class CreatesMyPortfolioFileStorage {
        [Export("MyPortfolioFileStorage", typeof(IStoreNamedFiles))]
        public IStoreNamedFiles MyPortfolioStorage { get; private set; }

        [ImportingConstructor]
        public CreatesMyPortfolioFileStorage(IKnowWhereToSaveMyPortfolio whereToSaveMyPortfolio) {
            var folderPath = whereToSaveMyPortfolio.MyPortfolioFolderPath;
            var backupFolderPath = whereToSaveMyPortfolio.MyPortfolioBackupFolderPath;
            // Both folders must exist before the store is built, since listing or writing into a
            // missing directory throws.
            CreateDirectoryIfNecessary(folderPath);
            CreateDirectoryIfNecessary(backupFolderPath);
            MyPortfolioStorage = new StoresNamedFilesInLocalDirectory(folderPath, backupFolderPath);
        }

        private static void CreateDirectoryIfNecessary(string folderPath) {
            if (!Directory.Exists(folderPath)) {
                Directory.CreateDirectory(folderPath);
            }
        }
    }
}
