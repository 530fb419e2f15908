/*
 * Holds the data a sizing plug-in gives its host, and works out the sizer's address.
 * SizingPluginConfiguration carries display, category and version settings plus a
 * SizerConfiguration, which groups a sizer name, a SizingUrlPair and a version-detector callback.
 * When asked for the address, SizingUrlPair looks up whether the login context is internal or
 * partner. It then joins the matching base URL with the matching relative path.
 */
using System;
using System.Windows.Controls;
using System.Windows.Media.Imaging;
using GaldaLor.Synergy.Plugin.Interfaces;

namespace GaldaLor.Synergy.PerfTools
{
    public class SizerConfiguration
    {
        public string Name { get; set; }
        public SizingUrlPair HomePage { get; set; }
        public SizerVersionDetector DetectSizerVersion { get; set; }
    }
    /// <summary>
    /// Given page text, an implementation returns a version string, or null when no version is
    /// found, as the plug-in's own detector does.
    /// </summary>
    public delegate string SizerVersionDetector(string documentText);

    public class SizingPluginConfiguration
    {
        public string ButtonText { get; set; }
        public IPluginCategory Category { get; set; }
        public string HelpUrl { get; set; }
        public string Id { get; set; }
        public bool IsEnabled { get; set; }
        public bool IsVisible { get; set; }
        public BitmapImage JumboPluginBitmap { get; set; }
        public BitmapImage LargePluginIcon { get; set; }
        public BitmapImage MediumPluginBitmap { get; set; }
        public string MenuText { get; set; }
        public string Name { get; set; }
        public BitmapImage SmallPluginBitmap { get; set; }
        public string SupportEmailAddress { get; set; }
        public BitmapImage TinyPluginBitmap { get; set; }
        public Version Version { get; set; }
        public SizerConfiguration SizerConfiguration { get; set; }
    }

    /// <summary>
    /// Both relative paths are kept, so that the context is only checked when an address is
    /// requested rather than when the pair is built.
    /// </summary>
    public class SizingUrlPair
    {
        private const string InternalBaseUrl = "http://perf-build.internal.example/";
        private const string PartnerBaseUrl = "https://partner-apps.example/sizingTools/";

        public SizingUrlPair(string relativeInternalUrl, string relativePartnerUrl)
        {
            this.RelativeInternalUrl = relativeInternalUrl;
            this.RelativePartnerUrl = relativePartnerUrl;
        }
        public string RelativeInternalUrl { get; set; }
        public string RelativePartnerUrl { get; set; }

        /// <summary>
        /// Returns null when the login context is neither internal nor partner, because the
        /// NotImplementedException from IsContextInternal is caught here, while other exceptions
        /// pass through. For example, in a partner context the result is the partner base URL
        /// followed directly by the relative partner path. Since both bases end in a slash, a
        /// relative path that starts with a slash would produce a doubled slash.
        /// </summary>
        public string GetEffectiveUrlGivenFrameworkContext()
        {
            string urlToReturn = null;

            try
            {
                bool isContextInternal = SizingUrlPair.IsContextInternal();

                if (isContextInternal)
                {
                    urlToReturn = InternalBaseUrl + RelativeInternalUrl;
                }
                else
                {
                    urlToReturn = PartnerBaseUrl + RelativePartnerUrl;
                }
            }
            catch (NotImplementedException)
            {
            }

            return urlToReturn;
        }

        public static bool IsContextInternal()
        {
            // DetectContext receives true when no network connection is available, so the offline
            // state reaches the login lookup.
            GaldaLor.Synergy.Common.LoginUtil.LoginContext loginContext =
                GaldaLor.Synergy.Common.LoginUtil.Instance.DetectContext(!System.Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable());
            switch (loginContext)
            {
                case Common.LoginUtil.LoginContext.Internal:
                    return true;
                case Common.LoginUtil.LoginContext.Partner:
                    return false;
                default:
                    // Any other context throws here, and GetEffectiveUrlGivenFrameworkContext
                    // turns that into a null address.
                    throw new NotImplementedException("Context not INTERNAL or PARTNER.");
            }
        }
    }
}
