/*
 * The ways the wizard can obtain ASUPs; NothingChosen until the user picks one.
 */
namespace GaldaLor.Synergy.Asup.Wrangler
{
    public enum FetchMethod
    {
        NothingChosen,
        GenerateFromSystem,
        LoadFromFile,
        SearchRepository
    }
}
