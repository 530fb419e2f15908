/*
 * Maps the host's plugin contract onto a single configuration object. A subclass supplies
 * Configuration, and each text, category, enablement, version and link member reads straight
 * through to it. The order, the five icon sizes and the scenario view are left abstract for the
 * subclass to give directly. Because every delegating member reads Configuration anew, a subclass
 * that builds a fresh object in that getter returns a new one on every call, so callers cannot
 * count on getting the same instance twice.
 */
namespace GaldaLor.Synergy.PerfTools
{
    using Plugin;
    using Plugin.Interfaces;
    using Model.Things;
    using System;
    using System.Windows.Controls;
    using System.Windows.Media.Imaging;
    using MyPortfolio.Model;


    /// <summary>
    /// Base class for sizing plugins.
    /// This wraps the SizingPluginConfiguration object to expose its properties.
    /// </summary>
    public abstract class SizingPluginBase : IPlugin
    {
       /// <summary>
       /// Every delegating member below reads this property, so it must not return null, or each of
       /// those getters throws NullReferenceException.
       /// </summary>
       public abstract SizingPluginConfiguration Configuration { get; }

        #region IPlugin Members

        public String ButtonText
        {
            get { return Configuration.ButtonText; }
        }

        public IPluginCategory Category
        {
            get { return Configuration.Category; }
        }

        public string HelpUrl
        {
            get { return Configuration.HelpUrl; }
        }

        public String Id
        {
            get { return Configuration.Id; }
        }

        public abstract int Order { get; }

        /// <summary>
        /// Rules to determine if the plugin button on the main screen should be enabled or disabled.
        /// </summary>
        public bool IsEnabled()
        {
            return Configuration.IsEnabled;
        }

       

        public bool IsVisible()
        {
            return Configuration.IsVisible;
        }

        public abstract System.Windows.Media.Imaging.BitmapImage JumboPluginBitmap { get; }

        public abstract BitmapImage LargePluginIcon { get; }

        public String MenuText
        {
            get { return Configuration.MenuText; }
        }

        public abstract BitmapImage MediumPluginBitmap { get; }

        public String Name
        {
            get { return Configuration.Name; }
        }

        /// <summary>
        /// Ask each individual plugin to generate and return the UserControl shown for the given scenario.
        /// </summary>
        public abstract System.Windows.Controls.UserControl CreateView(ScenarioModel scenarioModel, IPluginContext owner, Project project, ScenarioMetadata scenarioMetadata);
        

        public string SupportEmailAddress
        {
            get { return Configuration.SupportEmailAddress; }
        }

        public abstract BitmapImage SmallPluginBitmap { get; }

        public abstract BitmapImage TinyPluginBitmap { get; }

        public Version Version
        {
            get { return Configuration.Version; }
        }

        /// <summary>
        /// Are this child view's close/minimize/maximize buttons enabled / Visible?.
        /// </summary>
        public ToolbarCloseButtons ToolbarCloseButtons
        {
            // This value is fixed for all subclasses and is not taken from Configuration, so a
            // child view always offers only the close button.
            get { return ToolbarCloseButtons.CloseOnly; }
        }


        #endregion IPlugin Members

        /// <summary>
        /// The sizer version that a detector finds at start in a page's text: it runs to the next
        /// whitespace or '&lt;', or to the end of the text.
        /// </summary>
        protected static string VersionAt(string documentText, int start)
        {
            int end = documentText.IndexOfAny(new[] { ' ', '<', '\t', '\r', '\n' }, start);
            return end < 0 ? documentText.Substring(start) : documentText.Substring(start, end - start);
        }
    }
}
