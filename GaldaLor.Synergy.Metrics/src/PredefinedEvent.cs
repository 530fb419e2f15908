/*
 * Metric codes that the scenario window logs for a tool: the same numbers as MetricCode's
 * PluginFormLoaded, PluginFormClosed and PluginDataSaved.
 */
namespace GaldaLor.Synergy.Metrics
{
    public enum PredefinedEvent
    {
        dotNet_ToolOpen = MetricCode.PluginFormLoaded,
        dotNet_ToolClose = MetricCode.PluginFormClosed,
        dotNet_Save = MetricCode.PluginDataSaved
    }
}
