/*
 * Whether a volume SnapMirror relationship may join a source and a destination, given each side's
 * ONTAP version and aggregate type: aggregates of one type mirror on any release, a 32-bit and a
 * 64-bit aggregate only when both systems run 8.1 or later. The rule is defined only when both
 * versions read as ONTAP versions.
 */
namespace GaldaLor.Synergy.CommonMath
{
    public class SnapMirrorCompatibility
    {
        public SnapMirrorCompatibility(string sourceVersion, AggregateType sourceType, string destinationVersion, AggregateType destinationType)
        {
            OntapVersion source, destination;
            try
            {
                source = OntapVersion.FromVersionString(sourceVersion);
                destination = OntapVersion.FromVersionString(destinationVersion);
            }
            catch (System.ArgumentException)
            {
                return;
            }
            IsDefined = true;
            OntapVersion mixedTypes = new OntapVersion(8, 1, 0, 0, string.Empty);
            IsCompatible = sourceType == destinationType || (source >= mixedTypes && destination >= mixedTypes);
        }

        public bool IsDefined { get; }

        public bool IsCompatible { get; }
    }
}
