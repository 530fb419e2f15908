/*
 * Downloads text from an address through one WebClient that is reused for every call, so its cache
 * policy applies to all downloads until CachePolicy changes it.
 */
using System;
using System.Net;
using Synergy.AsupFetch;
using System.Net.Cache;

namespace com.galdalor.pelnevan.synergy.AsupWrangler
{
	[Obsolete("Switch to Synergy.AsupFetch.BasicCachingStringDownloader.")]
	public class BasicCachingStringDownloader : IDownloadStrings
	{
		private WebClient webClient;

		public BasicCachingStringDownloader()
		{
			this.webClient = new WebClient();
			// CacheIfAvailable lets a repeated download of the same address be served from the
			// cache instead of the network.
			this.webClient.CachePolicy = new RequestCachePolicy(RequestCacheLevel.CacheIfAvailable);
		}

		public RequestCachePolicy CachePolicy
		{
			get
			{
				return this.webClient.CachePolicy;
			}

			set
			{
				this.webClient.CachePolicy = value;
			}
		}

		/// <param name="address"></param>
		public string DownloadString(string address)
		{
			return this.webClient.DownloadString(address);
		}
	}
}
