/*
 * Plugs a database sizing tool into the host through a MEF export. The host reads Configuration
 * for the plugin's identity, menu text and the sizer's web pages, and asks the icon properties for
 * images at five sizes. It calls CreateView to get the screen, which builds a Windows Forms form,
 * loads it and wraps it so a WPF host can show it. When the sizer page loads, the version detector
 * scans the page HTML for the title text and cuts out the version that follows it.
 */
using System;
using System.Windows;
using System.Windows.Controls;

using System.Windows.Media.Imaging;

using GaldaLor.Synergy.Common;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.Plugin;
using GaldaLor.Synergy.Plugin.Interfaces;

using System.ComponentModel.Composition;

namespace GaldaLor.Synergy.PerfTools
{
    /*
     * Performance Sizing Plugin - Plugin for Database Performance Sizer.
     */
    [Export(typeof(IPlugin))]
    public class DatabaseSizingPlugin: SizingPluginBase, IPlugin
    {

        /// <summary>
        /// Shared by Name, ButtonText and MenuText below, so changing it renames the plugin
        /// everywhere those texts appear.
        /// </summary>
        const string DBSizerName = "Universal Database Sizing Tool";

        //Synergy ResourceTree needs a UserControl to display resource info.
        public override UserControl CreateView(ScenarioModel scenarioModel, IPluginContext owner, GaldaLor.Synergy.MyPortfolio.Model.Project project, GaldaLor.Synergy.MyPortfolio.Model.ScenarioMetadata scenarioMetadata)
        {
            // The form gets this plugin, the scenario and the owning context, and LoadForm runs
            // before wrapping so the form is already loaded when the host displays it.
            DatabaseSizingForm dbform = new DatabaseSizingForm(this, scenarioModel, owner);
            dbform.LoadForm();
            // LegacyPluginView takes the Windows Forms control and is returned as the UserControl
            // the host needs.
            return new LegacyPluginView(dbform);
        }

        public override int Order
        {
            // A fixed constant, so the plugin reports the same position on every call and for
            // every instance.
            get { return Int32.MinValue + 120; }
        }

        /*
         * Return a bitmaps with a path based on our particular plugin icons
         * The bitmaps are stored in the GaldaLor.Synergy.Resources to
         * be shared with other plugins
         */
        #region Additional Bitmaps

        /// <summary>
        /// Gets the biggest available representation of the plugin icon.
        /// </summary>
        /// <returns>
        /// A 128x128 <see cref="BitmapImage"/> containing the plugin icon.
        /// </returns>
        public override System.Windows.Media.Imaging.BitmapImage JumboPluginBitmap
        {
            get
            {
                // The as cast yields null instead of throwing if the shared resource is not a
                // BitmapImage, and the other icon getters behave the same way.
                return GaldaLor.Synergy.Resources.PluginIcons.DBSizer128x128 as System.Windows.Media.Imaging.BitmapImage;
            }
        }

        /// <summary>
        /// Gets the biggest available representation of the plugin icon to use in the results view.
        /// </summary>
        /// <returns>
        /// A 64x64 <see cref="BitmapImage"/> containing the plugin icon.
        /// </returns>
        public override BitmapImage LargePluginIcon
        {
            get
            {
                return GaldaLor.Synergy.Resources.PluginIcons.DBSizer64x64 as System.Windows.Media.Imaging.BitmapImage;
            }
        }

        /// <summary>
        /// Gets the bitmap representation for the plugin
        /// </summary>
        /// <returns>
        /// A 48x48 <see cref="BitmapImage"/> containing the plugin icon.
        /// </returns>
        public override BitmapImage MediumPluginBitmap
        {
            get
            {
                return GaldaLor.Synergy.Resources.PluginIcons.DBSizer48x48 as System.Windows.Media.Imaging.BitmapImage;
            }
        }

        /// <summary>
        /// Gets the small representation of the plugin icon.
        /// </summary>
        /// <returns>
        /// A 32x32 <see cref="BitmapImage"/> containing the plugin icon.
        /// </returns>
        public override BitmapImage SmallPluginBitmap
        {
            get
            {
                return GaldaLor.Synergy.Resources.PluginIcons.DBSizer32x32 as System.Windows.Media.Imaging.BitmapImage;
            }
        }

        /// <summary>
        /// Gets the tiny representation of the plugin icon.
        /// </summary>
        /// <returns>
        /// A 16x16 <see cref="BitmapImage"/> containing the plugin icon.
        /// </returns>
        public override BitmapImage TinyPluginBitmap
        {
            get
            {
                return GaldaLor.Synergy.Resources.PluginIcons.DBSizer16x16 as System.Windows.Media.Imaging.BitmapImage;
            }
        }

        #endregion

        /*
        Define the configuration of the plugin. The Id must be unique within Synergy.
        */
        public override SizingPluginConfiguration Configuration
        {
            get
            {
                // Builds a fresh configuration object on every get, so changes made to one
                // returned instance are not seen by later callers.
                return new SizingPluginConfiguration()
                {
                    Id = "com.galdalor.sepo.synergy.DatabasePerformanceSizingPlugin",
                    Name = DBSizerName,
                    ButtonText = DBSizerName,
                    MenuText = DBSizerName,
                    IsEnabled = true,
                    IsVisible = true,
                    Category = GaldaLor.Synergy.Plugin.PluginHelper.Performance,
                    Version = new Version(0, 0, 0, 0),
                    // Configuration unique to the Sizing Plugin API
                    SizerConfiguration = new SizerConfiguration
                    {
                        Name = "Universal Database",

                        // URL for displaying the sizer in the browser.
                        HomePage = new SizingUrlPair(
                            relativeInternalUrl: "DBSizer/UnifiedDatabase.jsp?responseType=htxml",
                            relativePartnerUrl: "dbSizer/UnifiedDatabase.jsp"),

                        // Function that examines the HTML from the browser control in the application
                        // and determines the sizer version.
                        DetectSizerVersion = DetectSizerVersion,
 
                    }
                };
            }
        }

        /// <summary>
        /// Passed as the DetectSizerVersion delegate above, and the search is case-sensitive. The
        /// prefix is 31 characters long, so starting at its index plus 32 skips the prefix and one
        /// more character, then takes the characters up to the next whitespace or '&lt;'. For "&lt;title&gt;Universal Database Sizer 10.2.1 x" the
        /// space is skipped and "10.2.1" is returned.
        /// </summary>
        private static string DetectSizerVersion(string documentText)
        {
            if (documentText.Contains("<title>Universal Database Sizer"))
            {
                // Only the first occurrence of the title is used, and the version runs to the next
                // whitespace or '<', or to the end of the text if neither follows.
                return VersionAt(documentText, documentText.IndexOf("<title>Universal Database Sizer") + 33 - 1);
            }
            // Null means no version was found because the title text is absent.
            return null;
        }

    }
}
