/*
 * What the WPF program offers to the libraries that start before or beside it: metrics logging and
 * two portfolio actions. 047's ISynergyFramework is the Windows Forms host's counterpart.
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
