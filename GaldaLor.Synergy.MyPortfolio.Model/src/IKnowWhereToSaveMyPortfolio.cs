/*
 * Contract supplying the folder path where portfolio files are kept.
 */
namespace GaldaLor.Synergy.MyPortfolio.Model {
	public interface IKnowWhereToSaveMyPortfolio {
		string MyPortfolioFolderPath { get; }
	}
}
