/*
 * The program's side of a tool's context: it raises the tool's Closing, AddSystems and SaveState
 * events and reads back the tool's answer.
 */
namespace GaldaLor.Synergy.Plugin.Interfaces
{
    public interface IControlPlugins
    {
        bool WarnClosingAndGetCancellation(bool forced);
        bool RequestAddSystemsAndGetFailure(bool replacing);
        bool RequestSave();
    }
}
