/*
 * Supplies the property grid with localized text. Each of the three attributes takes a resource
 * key and swaps it for the matching string from the assembly's Resources table the first time the
 * grid asks for it. All lookups go through ResourceLoader, a lazily created single instance
 * holding one ResourceManager. The display name and description attributes cache the looked-up
 * text in their base value and record that with a flag, while the category attribute relies on
 * CategoryAttribute's own one-time caching.
 */
using System;
using System.Diagnostics.CodeAnalysis;
using System.Globalization;
using System.ComponentModel;
using System.Data;
using System.Drawing.Design;
using System.Reflection;
using GaldaLor.Synergy.EfficiencyPlugin.Logic;


namespace GaldaLor.Synergy.EfficiencyPlugin.Logic.Localization
{
    [AttributeUsage(AttributeTargets.All, AllowMultiple = false, Inherited = true)]
    public sealed class GaldaLorDisplayNameAttribute : DisplayNameAttribute
    {
        #region Member Variables
        /// <summary>
        /// False until the first DisplayName read. After that, DisplayNameValue holds the looked-up
        /// text rather than the key, so the lookup must not run again with that text as the key.
        /// </summary>
        private bool localized;

        #endregion

        #region Constructors

        public GaldaLorDisplayNameAttribute(string resourceKey)
            : base(resourceKey)
        {
            this.localized = false;
        }

        #endregion

        #region Overridden Methods and Properties

        public override string DisplayName
        {
            get
            {
                if (this.localized == false)
                {
                    this.localized = true;
                    // A key with no resource gives null from the lookup, and that null then
                    // becomes the display name.
                    base.DisplayNameValue =
                       ResourceLoader.GetString(base.DisplayNameValue);
                }

                return base.DisplayName;
            }
        }
        #endregion

    }
    [AttributeUsage(AttributeTargets.All, AllowMultiple = false, Inherited = true)]
    public sealed class GaldaLorCategoryAttribute : CategoryAttribute
    {
        #region Constructors

        public GaldaLorCategoryAttribute(string name)
            : base(name)
        {

        }

        #endregion

        #region Overridden Methods
        /// <summary>
        /// CategoryAttribute calls this only once, on the first Category read. If it returns null,
        /// the attribute keeps the original name.
        /// </summary>
        protected override string GetLocalizedString(string name)
        {
            return ResourceLoader.GetString(name);
        }

        #endregion

    }
    [AttributeUsage(AttributeTargets.All, AllowMultiple = false, Inherited = true)]
    public sealed class GaldaLorDescriptionAttribute : DescriptionAttribute
    {
        #region Member Variables

        /// <summary>
        /// Same role as the flag in the display name attribute: it prevents a second lookup that
        /// would use the localized text as a key.
        /// </summary>
        private bool localized;

        #endregion

        #region Constructors

        public GaldaLorDescriptionAttribute(string resourceKey)
            : base(resourceKey)
        {
            this.localized = false;
        }

        #endregion

        #region Overridden Methods and Properties

        public override string Description
        {
            get
            {
                if (this.localized == false)
                {
                    this.localized = true;
                    // Same one-time swap as for the display name: the key is replaced by its
                    // resource text.
                    base.DescriptionValue =
                       ResourceLoader.GetString(base.DescriptionValue);
                }

                return base.Description;
            }
        }

        #endregion

    }

    /// <summary>
    /// The private constructor and GetLoader make this a single shared instance, created on the
    /// first lookup.
    /// </summary>
    public sealed class ResourceLoader
    {
        #region Private static member variables
        private static ResourceLoader loader = null;
        private static object internal_lock = new object();
        #endregion

        #region Private member variables

        // ResourceManager reference to the Application's internal resource file
        private System.Resources.ResourceManager resourceManager;

        #endregion

        #region Constructors

        /// <summary>
        /// The default constructor initializes the resourceManager
        /// with the Application Resource File, Resources.resx.
        /// </summary>
        private ResourceLoader()
        {
            // The base name refers to the Resources table embedded in the assembly that contains
            // ResourceLoader.
            resourceManager = new System.Resources.ResourceManager(
            "GaldaLor.Synergy.EfficiencyPlugin.Logic.Properties.Resources",
             this.GetType().Assembly);
        }

        #endregion

        #region Private Methods and Properties
        private System.Resources.ResourceManager Resources
        {
            get
            {
                return this.resourceManager;
            }
        }



        #endregion
        #region Public Static Methods
        public static string GetString(string name)
        {
            ResourceLoader rl = ResourceLoader.GetLoader();
            string s = null;
            if (rl != null)
            {
                // A null culture makes ResourceManager use the current UI culture. A missing key
                // returns null.
                s = rl.Resources.GetString(name, null);
            }
            return (s);
        }

        public static string GetString(CultureInfo culture, string name)
        {
            ResourceLoader rl = ResourceLoader.GetLoader();
            string s = null;
            if (rl != null)
            {
                // Looks the key up in the given culture, using ResourceManager's usual fallback to
                // parent cultures.
                s = rl.Resources.GetString(name, culture);
            }
            return (s);
        }

        #endregion
        #region Static Utility Method
        static private ResourceLoader GetLoader()
        {
            // A single dedicated lock object guards the creation of the loader
            if (ResourceLoader.loader == null)
            {
                // The check runs both before and after taking the lock, so only the first caller
                // builds the loader and later calls skip the lock.
                lock (ResourceLoader.internal_lock)
                {
                    if (ResourceLoader.loader == null)
                    {
                        ResourceLoader.loader = new ResourceLoader();
                    }
                }
            }
            return (ResourceLoader.loader);
        }
        #endregion




    }


}
