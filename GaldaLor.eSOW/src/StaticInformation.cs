/*
 * Holds an instance number and a temporary file name as plain settable state.
 */
namespace GaldaLor.eSOW
{
    public class StaticInformation
    {
        public int InstanceNumber { get; set; }
        public string TempFileName { get; set; }
    }
}
