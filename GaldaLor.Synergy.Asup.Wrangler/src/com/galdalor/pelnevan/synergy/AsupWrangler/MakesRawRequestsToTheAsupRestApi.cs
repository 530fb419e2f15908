/*
 * Fetches response text from a web service by joining a base URL and a request path with a slash.
 * The request goes through a replaceable string downloader that is set up with a cache policy.
 */
using Synergy.AsupFetch;
using System.Net.Cache;

namespace com.galdalor.pelnevan.synergy.AsupWrangler
{
  public class MakesRawRequestsToTheAsupRestApi : IMakeRawRequestsToTheAsupRestApi
  {
    public MakesRawRequestsToTheAsupRestApi()
    {
      StringDownloader = new BasicCachingStringDownloader();
      // With RequestCacheLevel.Revalidate, a cached copy is compared with the server's copy before
      // it is used.
      StringDownloader.CachePolicy = new RequestCachePolicy(RequestCacheLevel.Revalidate);
      AsupRestApiBaseUrl = DefaultAsupRestApiBaseUrl;
    }

    public const string DefaultAsupRestApiBaseUrl = "http://asup-api.example:4242";

    public string AsupRestApiBaseUrl { get; set; }

    public IDownloadStrings StringDownloader { get; set; }

    public string GetRawResponse(string requestPath)
    {
      string apiUrl = string.Format("{0}/{1}", AsupRestApiBaseUrl, requestPath);
      return StringDownloader.DownloadString(apiUrl);
    }

    /// <summary>
    /// For example, ("{0}/{1}", "filerName", "x") requests the base URL followed by "/filerName/x".
    /// </summary>
    public string GetRawResponse(string fmt, params object[] args)
    {
      return GetRawResponse(string.Format(fmt, args));
    }
  }
}
