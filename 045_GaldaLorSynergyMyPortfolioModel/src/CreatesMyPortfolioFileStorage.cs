namespace GaldaLor.Synergy.MyPortfolio.Model {
	using System.ComponentModel.Composition;
	using System.IO;

	public class CreatesMyPortfolioFileStorage {
        [Export("MyPortfolioFileStorage", typeof(IStoreNamedFiles))]
        public IStoreNamedFiles MyPortfolioStorage { get; private set; }

        [ImportingConstructor]
        public CreatesMyPortfolioFileStorage(IKnowWhereToSaveMyPortfolio whereToSaveMyPortfolio) {
            var folderPath = whereToSaveMyPortfolio.MyPortfolioFolderPath;
            CreateDirectoryIfNecessary(folderPath);
            MyPortfolioStorage = new StoresNamedFilesInLocalDirectory(folderPath);
        }

        private static void CreateDirectoryIfNecessary(string folderPath) {
            if (!Directory.Exists(folderPath)) {
                Directory.CreateDirectory(folderPath);
            }
        }
    }
}
