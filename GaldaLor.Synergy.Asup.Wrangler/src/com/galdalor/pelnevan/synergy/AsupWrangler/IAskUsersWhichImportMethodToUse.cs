/*
 * A view that asks the user which import method to use (the supervising controller's
 * ImportMethodViewModel).
 */
namespace com.galdalor.pelnevan.synergy.AsupWrangler
{
    public interface IAskUsersWhichImportMethodToUse
    {
    }
}
