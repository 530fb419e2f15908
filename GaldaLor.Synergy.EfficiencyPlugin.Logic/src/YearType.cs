/*
 * The years of the engine's four-year view by name: End is the end of year three (years since
 * purchase 3), the last year the charts show.
 */
namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
    public static class YearType
    {
        public const int End = 3;
    }
}
