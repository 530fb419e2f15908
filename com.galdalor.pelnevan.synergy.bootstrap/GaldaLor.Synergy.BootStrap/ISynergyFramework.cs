/*
 * What the WPF program offers to the libraries that start before or beside it: metrics logging and
 * two portfolio actions. The Windows Forms host's counterpart is ISynergyFramework in
 * com.galdalor.pelnevan.synergy.bootstrap.
 */
namespace GaldaLor.Synergy.BootStrap
{
    public interface ISynergyFramework
    {
        void LogMetrics(string id, int code, int subCode, string data);
        void ImportZipFile(string fileName);
        void CheckForScenarioBackup();
    }
}
