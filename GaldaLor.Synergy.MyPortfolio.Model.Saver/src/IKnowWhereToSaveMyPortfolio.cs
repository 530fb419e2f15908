/*
 * Exposes read-only paths to the three folders a portfolio store uses: one for its data, one for
 * backups and one for attachments.
 */
using System;

using GaldaLor.Synergy.MyPortfolio.Model;

namespace GaldaLor.Synergy.MyPortfolio.Model.Saver
{
    public interface IKnowWhereToSaveMyPortfolio
    {
        String MyPortfolioFolderPath
        {
            get;
        }

        String MyPortfolioBackupFolderPath
        {
            get;
        }

        String MyPortfolioAttachmentsFolderPath
        {
            get;
        }
    }
}
