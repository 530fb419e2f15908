/*
 * Who caused a logged tool event; logged as the metric's sub-code.
 */
namespace GaldaLor.Synergy.Metrics
{
    public enum Actor
    {
        User = 1
    }
}
