/*
 * The extension form, rightSizedCapacity.PerDiskYieldAfterOverheads(), in which callers ask for
 * PerformsRAIDCalculations.PerDiskYieldAfterOverheads.
 */
using GaldaLor.Synergy.CommonMath.RAID;
using GaldaLor.Synergy.CommonMath.Units;

namespace GaldaLor.Synergy.CommonMath
{
    public static class ExtendsGiB
    {
        public static GiB PerDiskYieldAfterOverheads(this GiB rightSizedCapacity)
        {
            return PerformsRAIDCalculations.PerDiskYieldAfterOverheads(rightSizedCapacity);
        }
    }
}
