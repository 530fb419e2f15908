/*
 * Wraps an operating-system release row with a display name built once at construction from the
 * family name and the version, separated by a space.
 */
namespace GaldaLor.Synergy.QuickPlatformSelector.Model
{
    using static Data.DM;

    public class OperatingSystem
    {
        public OperatingSystemReleaseRow OSRow { get; private set; }

        public string Name
        {
            get
            {
                return name;
            }
        }
        private string name = string.Empty;

        public OperatingSystem(OperatingSystemReleaseRow operatingSystemRow)
        {
            OSRow = operatingSystemRow;

            // The release row and its family row must both be non-null, or construction throws
            // NullReferenceException.
            name = string.Format("{0} {1}", OSRow.OperatingSystemFamilyRow.Name, OSRow.Version);
        }
    }
}
