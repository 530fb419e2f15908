/*
 * Sends one request to the ASUP REST API, the path given as a format and its arguments, and
 * returns the response text.
 */
namespace com.galdalor.pelnevan.synergy.AsupWrangler
{
    public interface IMakeRawRequestsToTheAsupRestApi
    {
        string GetRawResponse(string fmt, params object[] args);
    }
}
