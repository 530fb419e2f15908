/*
 * Records a licence name and whether it is licensed or temporary.
 */
namespace GaldaLor.Synergy.SEA.Model
{
    public class License
    {
        public string Name { get; set; }
        public bool IsLicensed { get; set; }
        public bool IsTemporary { get; set; }
    }
}
