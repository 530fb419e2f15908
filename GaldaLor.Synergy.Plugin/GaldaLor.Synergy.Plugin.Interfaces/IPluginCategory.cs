/*
 * The kind of a tool: its name, and the ribbon group ("Requirements", "CapacityTools",
 * "ReferenceTools", "PerformanceTools") under which the program shows it.
 */
namespace GaldaLor.Synergy.Plugin.Interfaces
{
    public interface IPluginCategory
    {
        string Name { get; }
        string Group { get; }
    }
}
