/*
 * Decides how a release enforces aggregate size limits: by data drives when it is later than 7.3
 * and earlier than 10.0, otherwise by data plus parity drives.
 */
namespace GaldaLor.Synergy.CommonMath
{
    public static class ExtendsOntapVersion
    {
        private static OntapVersion ontap73 = 7.3;
        private static OntapVersion ontap10 = 10;

        public static AggregateLimitType GetAggregateLimitType(this OntapVersion ontapVersion)
        {
            // X * ( R - 0.2 - C) < Max AGGR Size / Max CAPACITY

            if (ontapVersion > ontap73 && ontapVersion < ontap10)
            {
                // Both ends are exclusive. So 7.3 itself falls through to ByDataAndParityDrives,
                // while 7.3.1 and 7.3P1 land here.
                return AggregateLimitType.ByDataDrives;
            }

            return AggregateLimitType.ByDataAndParityDrives;
        }
    }
}
