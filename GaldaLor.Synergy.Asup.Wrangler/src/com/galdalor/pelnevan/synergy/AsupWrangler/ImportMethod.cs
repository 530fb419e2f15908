/*
 * The ways an ASUP can be imported, as ImportMethodChosenEventArgs reports the user's choice.
 */
namespace com.galdalor.pelnevan.synergy.AsupWrangler
{
    public enum ImportMethod
    {
        GenerateFromSystem,
        LoadFromFile,
        SearchRepository
    }
}
