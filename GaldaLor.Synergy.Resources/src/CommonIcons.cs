/*
 * Exposes general-purpose action icons as static ImageSource properties, all read from one XAML
 * resource dictionary. The static field initializer loads CommonIconResources.xaml from the
 * CommonResources assembly once. It does so through the base class, which creates a
 * FrameworkElement before setting Source. Each getter passes a fixed key and that shared
 * dictionary to GetImage, which indexes the dictionary and casts with as. A missing key, or an
 * entry that is not an ImageSource, therefore comes back as null rather than throwing. A failed
 * XAML load surfaces as a TypeInitializationException when the class is used.
 */
using System.Windows.Media;
using System.Windows;

namespace GaldaLor.Synergy.Resources
{
    /// <summary>
    /// Defines the resource collection that contains common icons.
    /// </summary>
    public class CommonIcons : ResourceCollection
    {
        /// <summary>
        /// The resources.
        /// </summary>
        private static ResourceDictionary resources = CreateResourceDictionary("/CommonResources;component/CommonIconResources.xaml");

        /// <summary>
        /// Gets the resources.
        /// </summary>
        /// <value>The resources.</value>
        private static ResourceDictionary Resources
        {
            // The private field is assigned only in its initializer, so every property in the
            // class searches one dictionary that lives as long as the application domain.
            get { return CommonIcons.resources; }
        }

        #region CollapseIcon16x16 - property

        /// <summary>
        /// Gets the collapse icon for 16x16 pixels.
        /// </summary>
        /// <value>The collapse icon for 16x16 pixels.</value>
        public static ImageSource CollapseIcon16x16
        {
            // The literal is matched against the dictionary keys as a case-sensitive ordinal
            // string, so it must equal the x:Key in the XAML exactly or the result is null.
            get { return GetImage("CollapseIcon16x16", Resources); }
        }
        #endregion

        #region CollapseIcon32x32 - property

        /// <summary>
        /// Gets the collapse icon for 32x32 pixels.
        /// </summary>
        /// <value>The collapse icon for 32x32 pixels.</value>
        public static ImageSource CollapseIcon32x32
        {
            // Each size has its own key; nothing here scales the 16x16 image, so this returns null
            // if only the smaller entry exists.
            get { return GetImage("CollapseIcon32x32", Resources); }
        }
        #endregion

        #region CollapseAllIcon16x16 - property

        /// <summary>
        /// Gets the collapse all icon for 16x16 pixels.
        /// </summary>
        /// <value>The collapse all icon for 16x16 pixels.</value>
        public static ImageSource CollapseAllIcon16x16
        {
            get { return GetImage("CollapseIcon16x16", Resources); }
        }
        #endregion

        #region CollapseAllIcon32x32 - property

        /// <summary>
        /// Gets the collapse all icon for 32x32 pixels.
        /// </summary>
        /// <value>The collapse all icon for 32x32 pixels.</value>
        public static ImageSource CollapseAllIcon32x32
        {
            get { return GetImage("CollapseIcon32x32", Resources); }
        }        
        #endregion

        #region ExpandIcon16x16 - property

        /// <summary>
        /// Gets the expand icon for 16x16 pixels.
        /// </summary>
        /// <value>The expand icon for 16x16 pixels.</value>
        public static ImageSource ExpandIcon16x16
        {
            // The lookup and the as cast are repeated on every read; the class keeps no image of
            // its own.
            get { return GetImage("ExpandIcon16x16", Resources); }
        }
        #endregion

        #region ExpandIcon32x32 - property

        /// <summary>
        /// Gets the expand icon for 32x32 pixels.
        /// </summary>
        /// <value>The expand icon for 32x32 pixels.</value>
        public static ImageSource ExpandIcon32x32
        {
            // Uses the same shared dictionary as the 16x16 variant, and only the key string
            // differs.
            get { return GetImage("ExpandIcon32x32", Resources); }
        }
        #endregion

        #region ExpandAllIcon16x16 - property

        /// <summary>
        /// Gets the expand all icon for 16x16 pixels.
        /// </summary>
        /// <value>The expand all icon for 16x16 pixels.</value>
        public static ImageSource ExpandAllIcon16x16
        {
            get { return GetImage("ExpandIcon16x16", Resources); }
        }
        #endregion

        #region ExpandAllIcon32x32 - property

        /// <summary>
        /// Gets the expand all icon for 32x32 pixels.
        /// </summary>
        /// <value>The expand all icon for 32x32 pixels.</value>
        public static ImageSource ExpandAllIcon32x32
        {
            get { return GetImage("ExpandIcon32x32", Resources); }
        }        
        #endregion

        #region MailIcon16x16 - property

        /// <summary>
        /// Gets the mail icon for 16x16 pixels.
        /// </summary>
        /// <value>The mail icon for 16x16 pixels.</value>
        public static ImageSource MailIcon16x16
        {
            // Only a 16x16 mail icon is offered; no other size has a getter.
            get { return GetImage("MailIcon16x16", Resources); }
        }
        #endregion

        #region InfoIcon16x16 - property

        /// <summary>
        /// Gets the info icon for 16x16 pixels.
        /// </summary>
        /// <value>The info icon for 16x16 pixels.</value>
        public static ImageSource InfoIcon16x16
        {
            // Returns null, not an exception, when InfoIcon16x16 is absent or holds a non-image
            // value.
            get { return GetImage("InfoIcon16x16", Resources); }
        }
        #endregion
    }
}
