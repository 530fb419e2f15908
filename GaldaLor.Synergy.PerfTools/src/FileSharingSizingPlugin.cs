/*
 * Registers, through a MEF export, a sizing plug-in that opens the CIFS home directory sizer. The
 * host reads a configuration with the plug-in's names, category and the sizer's home page. It also
 * reads icons at five sizes and a view, which is a form wrapped in a LegacyPluginView to give a
 * WPF user control. The version detector reaches the host as a delegate inside that configuration.
 * It reads the version from whatever page text the host passes to it.
 */
using System;
using System.ComponentModel.Composition;
using System.Linq;
using System.Windows.Controls;
using System.Windows.Media.Imaging;
using GaldaLor.Synergy.Common;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.MyPortfolio.Model;
using GaldaLor.Synergy.Plugin;
using GaldaLor.Synergy.Plugin.Interfaces;
using GaldaLor.Synergy.Resources;

namespace GaldaLor.Synergy.PerfTools
{
    /// <summary>
    /// Exporting the class as IPlugin is what lets MEF composition find it and hand it to the host
    /// as a plug-in.
    /// </summary>
    [Export(typeof(IPlugin))]
    public class FileSharingSizingPlugin : SizingPluginBase, IPlugin
    {
        /// <summary>
        /// One constant feeds the plug-in name, button text and menu text, so those three labels
        /// always stay the same.
        /// </summary>
        private const string FileSharingSizerName = "CIFS Home Directories Sizing Tool";

        public override System.Windows.Controls.UserControl CreateView
            (
            ScenarioModel scenarioModel, 
            IPluginContext owner, 
            Project project, 
            ScenarioMetadata scenarioMetadata
            )
        {
            var view = new FileSharingSizingForm(this, scenarioModel, owner);
            // LoadForm runs before the form is wrapped, so the control handed back already holds a
            // loaded form.
            view.LoadForm();
            return new LegacyPluginView(view);
        }

        public override int Order
        {
            get
            {
                // The value is 100 above int.MinValue, far below any ordinary order value, which
                // leaves room for exactly 100 smaller values.
                return int.MinValue + 100;
            }
        }

        public override BitmapImage JumboPluginBitmap
        {
            get
            {
                // The `as` cast yields null instead of throwing when the resource is not a
                // BitmapImage, and the other icon sizes below behave the same way.
                return PluginIcons.CIFS128x128 as BitmapImage;
            }
        }

        public override BitmapImage LargePluginIcon
        {
            get
            {
                return PluginIcons.CIFS64x64 as BitmapImage;
            }
        }

        public override BitmapImage MediumPluginBitmap
        {
            get
            {
                return PluginIcons.CIFS48x48 as BitmapImage;
            }
        }

        public override BitmapImage SmallPluginBitmap
        {
            get
            {
                return PluginIcons.CIFS32x32 as BitmapImage;
            }
        }

        public override BitmapImage TinyPluginBitmap
        {
            get
            {
                return PluginIcons.CIFS16x16 as BitmapImage;
            }
        }

        public override SizingPluginConfiguration Configuration
        {
            get
            {
                // Each read builds a fresh configuration, so changes made to a returned instance
                // are not seen by later reads.
                return new SizingPluginConfiguration()
                    {
                        Id = "com.galdalor.sepo.synergy.CIFSPerformanceSizingPlugin",
                        Name = FileSharingSizerName,
                        ButtonText = FileSharingSizerName,
                        MenuText = FileSharingSizerName,
                        IsEnabled = true,
                        IsVisible = true,
                        Category = PluginHelper.Performance,
                        Version = new Version(0, 0, 0, 0),
                        SizerConfiguration = new SizerConfiguration()
                            {
                                Name = "CIFS Home Directories",
                                HomePage =
                                    new SizingUrlPair("CIFSSizer/CIFSizer.jsp?responseType=htxml",
                                                      "cifsSizer/CIFSizer.jsp"),
                                DetectSizerVersion = DetectSizerVersion
                            }
                    };
            }
        }

        /// <summary>
        /// Returns null when the heading text is absent. Otherwise it skips whitespace after the
        /// heading and returns the version up to the next whitespace or '&lt;'.
        /// </summary>
        private static string DetectSizerVersion(string documentText)
        {
            if (!documentText.Contains("<h1>GaldaLor CIFS Home Directory Sizer -- Version"))
            {
                return null;
            }
            // IndexOf finds the first occurrence, so if the heading appears more than once, only
            // the first one is read.
            string version = documentText.Substring(documentText.IndexOf("<h1>GaldaLor CIFS Home Directory Sizer -- Version") + 49).TrimStart();
            return VersionAt(version, 0);
        }
    }
}
