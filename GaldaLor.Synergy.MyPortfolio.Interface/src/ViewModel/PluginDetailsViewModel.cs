/*
 * Backs the tool-details list. The constructor enumerates the plugin collection once and wraps
 * each plugin in a PluginInfo that turns its data into display strings. It also sets up commands
 * that open a mail to support, open a mail asking for more entitlements, or open a link. Because
 * the list is a plain List filled only at construction, tools added to the collection later do not
 * appear.
 */
using GaldaLor.Synergy.MyPortfolio.Interface.Properties;
using GaldaLor.Synergy.MyPortfolio.Interface.Utility;
using GaldaLor.Synergy.Plugin;
using GaldaLor.Synergy.Plugin.Interfaces;
using GaldaLor.Synergy.Core.ViewModelSupport;
using System.Collections.Generic;
using System.Windows.Media.Imaging;
using System.Diagnostics;
using System;

namespace GaldaLor.Synergy.MyPortfolio.Interface.ViewModel
{
    public class PluginDetailsViewModel
    {
        public List<PluginInfo> Plugins
        {
            get;
            private set;
        }

        /// <summary>
        /// Read-only adapter over one plugin; every property reads the plugin afresh on each access
        /// instead of caching.
        /// </summary>
        public class PluginInfo
        {
            IPlugin Plugin
            {
                get;
                set;
            }

            public PluginInfo(IPlugin plugin)
            {
                this.Plugin = plugin;
            }

            public string Id
            {
                get
                {
                    return this.Plugin.Id;
                }
            }

            public string Name
            {
                get
                {
                    return this.Plugin.Name;
                }
            }

            public string Version
            {
                get
                {
                    return this.Plugin.GetPluginVersion().ToString();
                }
            }

            public string HelpUrl
            {
                get
                {
                    // A null or empty HelpUrl falls back to a fixed default, so the bound button
                    // always gets a target.
                    if (string.IsNullOrEmpty(this.Plugin.HelpUrl))
                        return "https://help.tools.example";
                    else
                        return this.Plugin.HelpUrl;
                }
            }

            public string SupportEmailAddress
            {
                get
                {
                    // The support address uses the same fallback, so the Support command never
                    // receives an empty recipient.
                    if (string.IsNullOrEmpty(this.Plugin.SupportEmailAddress))
                        return "tools-support@support.example";
                    else
                        return this.Plugin.SupportEmailAddress;
                }
            }

            public string IsVisible
            {
                get
                {
                    // The booleans become "yes" or "no" here because the view shows them as plain
                    // text.
                    return this.Plugin.IsVisible() ? "yes" : "no";
                }
            }

            public string IsEnabled
            {
                get
                {
                    return this.Plugin.IsEnabled() ? "yes" : "no";
                }
            }

            public BitmapImage TinyPluginBitmap
            {
                get
                {
                    return this.Plugin.TinyPluginBitmap;
                }
            }
        }

        public PluginDetailsViewModel(ICollectPlugins pluginCollector)
        {
            this.Plugins = new List<PluginInfo>();

            RequestAdditionalEntitlementsCommand = new ComposableCommand(RequestAdditionalEntitlements);
            SupportEmailCommand = new ComposableCommand(SupportEmailAction);
            NavigateCommand = new ComposableCommand(HperlinkClicked);

            foreach (var plugin in pluginCollector)
            {
                Plugins.Add(new PluginInfo(plugin));
            }
        }

        public ComposableCommand RequestAdditionalEntitlementsCommand { get; private set; }

        public ComposableCommand SupportEmailCommand { get; private set; }

        public ComposableCommand NavigateCommand { get; private set; }

        private void RequestAdditionalEntitlements()
        {
            MailSender mailSender = new MailSender();
            // The command parameter is not used: the request always goes to the support address
            // from the resources, with an empty body.
            mailSender.SafeSendEmail(Properties.Resources.SynergySupportEmailAddress, "Synergy Entitlement Request", string.Empty);
        }

        private void SupportEmailAction(object obj)
        {
            MailSender mailSender = new MailSender();
            // obj is the item's SupportEmailAddress bound in the view. A null parameter would
            // throw at ToString before SafeSendEmail's catch is reached.
            mailSender.SafeSendEmail(obj.ToString(), "Support Email", string.Empty);
        }        

        private void HperlinkClicked(object obj)
        {
            // Process.Start hands the string to the shell, which opens it with the registered
            // program; unlike the mail actions, no error is caught here.
            Process.Start(obj.ToString());
        }

    }
}
