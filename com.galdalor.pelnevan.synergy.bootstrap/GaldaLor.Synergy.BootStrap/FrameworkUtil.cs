/*
 * Holds the running program's framework object for the libraries that call back into it. The
 * program hands its framework over at start-up; until then Framework is null.
 */
namespace GaldaLor.Synergy.BootStrap
{
    public class FrameworkUtil
    {
        private static readonly FrameworkUtil instance = new FrameworkUtil();

        public static FrameworkUtil Instance
        {
            get { return instance; }
        }

        private FrameworkUtil() { }

        public ISynergyFramework Framework { get; set; }
    }
}
