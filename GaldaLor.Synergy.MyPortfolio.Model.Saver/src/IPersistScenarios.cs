/*
 * Loads a scenario by Guid or creates a blank one, each returned with its saver.
 */
using System;

namespace GaldaLor.Synergy.MyPortfolio.Model.Saver
{
    public interface IPersistScenarios
    {
        ModelAndSaver LoadScenario(Guid identifier);
        ModelAndSaver CreateBlankScenario();

        bool IsBackup { get; set; }

        String GetOldestBackupFile(Guid identifier);
    }
}
