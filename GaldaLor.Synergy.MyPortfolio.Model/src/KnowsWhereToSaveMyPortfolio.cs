/*
 * Derives the portfolio folders by joining the user's Personal folder with the entry assembly's
 * product name, and places Backup and Attachments subfolders beneath it.
 */
namespace GaldaLor.Synergy.MyPortfolio.Model {
	using System;
	using System.ComponentModel.Composition;
	using System.IO;
	using System.Reflection;
	using com.galdalor.pelnevan.synergy.bootstrap;

	[Export(typeof(IKnowWhereToSaveMyPortfolio))]
	public class KnowsWhereToSaveMyPortfolio : IKnowWhereToSaveMyPortfolio {
		public string MyPortfolioFolderPath {
			get {
				// The entry assembly is the running executable, so the folder name follows the
				// host product, and each read of the property recomputes it.
				var entryAssembly = Assembly.GetEntryAssembly();
				var productName = AssemblyUtil.Instance.GetAssemblyProduct(entryAssembly);
				var folderPath = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), productName);
				return folderPath;
			}
		}

		public string MyPortfolioBackupFolderPath {
			get { return Path.Combine(MyPortfolioFolderPath, "Backup"); }
		}

		public string MyPortfolioAttachmentsFolderPath {
			get { return Path.Combine(MyPortfolioFolderPath, "Attachments"); }
		}
	}
}
