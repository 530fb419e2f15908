/*
 * Downloads a web resource as a string through one reused WebClient whose cache policy, by
 * default, answers from a cached copy when one is available.
 */
using System;
using System.Net;
using System.Net.Cache;

namespace Synergy.AsupFetch
{
    public class BasicCachingStringDownloader : IDownloadStrings
    {
        private WebClient webClient;
        
        public BasicCachingStringDownloader()
        {
            webClient = new WebClient();
            // CacheIfAvailable serves the resource from the local cache when the cache holds it
            // and asks the server otherwise.
            webClient.CachePolicy = new RequestCachePolicy(RequestCacheLevel.CacheIfAvailable);
        }

        public RequestCachePolicy CachePolicy {
            get { return webClient.CachePolicy; }
            set { webClient.CachePolicy = value; }
        }
        
        public String DownloadString(string address)
        {
            return webClient.DownloadString(address);
        }
    }
}
