/*
 * Serves sections from a web folder whose index page links to each section file. Section names
 * come from the links in the downloaded index, and each section is fetched by appending its name
 * to the fetch URL. The subject and date given to the constructor supply the comment and the
 * generation date.
 */
using System;
using System.Collections.Generic;
using System.Text.RegularExpressions;
using System.Linq;

namespace Synergy.AsupFetch
{
    public class ProvidesAsupSectionContentFromRepository : ProvidesAsupSectionContent
    {
        private String subject;
        private DateTime date;

        public ProvidesAsupSectionContentFromRepository(String fetchUrl, String subject, DateTime date)
        {
            if (String.IsNullOrEmpty(fetchUrl)) {
                throw new ArgumentOutOfRangeException("fetchUrl");
            }
            // The trailing slash lets a section name be appended directly, for example base/ plus
            // SYSCONFIG-A.
            if (!fetchUrl.EndsWith("/")) {
                throw new ArgumentOutOfRangeException("fetchUrl", "fetch URL must end with a slash.");
            }
            
            FetchUrl = fetchUrl;
            StringDownloader = new BasicCachingStringDownloader();
            this.subject = subject;
            this.date = date;
        }
        
        public String FetchUrl { get; private set; }
        /// <summary>
        /// Settable, so another IDownloadStrings can replace the default caching downloader.
        /// </summary>
        public IDownloadStrings StringDownloader { get; set; }
        
        protected override String GetProviderNoun()
        {
            return "repository";
        }
        
        /// <summary>
        /// This is an iterator, so the index is downloaded each time the sequence is enumerated,
        /// not when Keys is read.
        /// </summary>
        protected override IEnumerable<string> GetAvailableSectionNames()
        {
            String index = StringDownloader.DownloadString(FetchUrl);
            // Takes upper-case A HREF links whose target contains no quote, ? or /, which leaves
            // out links with a query or a path.
            foreach (Match match in Regex.Matches(index, @"\<A HREF=""([^""\?\/]+)""\>")) {
                yield return match.Groups[1].Value;
            }
        }

        protected override string GetSectionContentByName(string name)
        {
            return StringDownloader.DownloadString(FetchUrl + name);
        }
        
        protected override String GetDistinctUserFriendlyIdentifier()
        {
            return FetchUrl;
        }
        
        protected override String GetShortUserFriendlyIdentifier()
        {
            String[] comps = FetchUrl.Split('/');
            return comps.Where(s => s.Length > 0).Last();
        }
        
        protected override DateTime GetGenerationDate()
        {
            return date;
        }
        
        protected override String GetDisplayableComment()
        {
            return subject;
        }
    }
}
