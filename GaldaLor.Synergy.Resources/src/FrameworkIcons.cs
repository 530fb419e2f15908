/*
 * Exposes the main framework's icons as static ImageSource properties: portfolio and reference in
 * 16, 32 and 48 pixels, and add or edit actions in 32 pixels only. The static field initializer
 * loads FrameworkIconResources.xaml from the CommonResources assembly once, through the base
 * class. Each getter hands a fixed key and that dictionary to GetImage. An absent key, or one
 * mapped to something other than an ImageSource, yields null.
 */
using System.Windows.Media;
using System.Windows;

namespace GaldaLor.Synergy.Resources
{
    /// <summary>
    /// Defines the resource collection that contains common framework icons.
    /// </summary>
    public class FrameworkIcons : ResourceCollection
    {
        /// <summary>
        /// The resources.
        /// </summary>
        private static ResourceDictionary resources = CreateResourceDictionary("/CommonResources;component/FrameworkIconResources.xaml");

        /// <summary>
        /// Gets the resources.
        /// </summary>
        /// <value>The resources.</value>
        private static ResourceDictionary Resources
        {
            // Only the initializer assigns the private field, so all getters here read the same
            // dictionary for the life of the application domain.
            get { return FrameworkIcons.resources; }
        }
        
        #region MyPortfolio16x16 - property

        /// <summary>
        /// Gets the icon for the my portfolio for 16x16 pixels.
        /// </summary>
        /// <value>The icon for the my portfolio for 16x16 pixels.</value>
        public static ImageSource MyPortfolio16x16
        {
            // MyPortfolio16x16 is compared as a case-sensitive ordinal string with the keys of
            // FrameworkIconResources.xaml, including any dictionaries it merges.
            get { return GetImage("MyPortfolio16x16", Resources); }
        }
        #endregion

        #region MyPortfolio32x32 - property

        /// <summary>
        /// Gets the icon for the my portfolio for 32x32 pixels.
        /// </summary>
        /// <value>The icon for the my portfolio for 32x32 pixels.</value>
        public static ImageSource MyPortfolio32x32
        {
            // Each read repeats the lookup; no image is stored in this class.
            get { return GetImage("MyPortfolio32x32", Resources); }
        }
        #endregion

        #region MyPortfolio48x48 - property

        /// <summary>
        /// Gets the icon for the my portfolio for 48x48 pixels.
        /// </summary>
        /// <value>The icon for the my portfolio for 48x48 pixels.</value>
        public static ImageSource MyPortfolio48x48
        {
            // The 48 pixel portfolio icon has its own key, with no fallback to the 32 pixel one.
            get { return GetImage("MyPortfolio48x48", Resources); }
        }
        #endregion
        
        #region Reference16x16 - property

        /// <summary>
        /// Gets the icon for the reference for 16x16 pixels.
        /// </summary>
        /// <value>The icon for the reference for 16x16 pixels.</value>
        public static ImageSource Reference16x16
        {
            // Returns null for a missing Reference16x16 entry rather than throwing.
            get { return GetImage("Reference16x16", Resources); }
        }
        #endregion

        #region Reference32x32 - property

        /// <summary>
        /// Gets the icon for the reference for 32x32 pixels.
        /// </summary>
        /// <value>The icon for the reference for 32x32 pixels.</value>
        public static ImageSource Reference32x32
        {
            // The search covers the framework dictionary only, not application or window
            // resources, so those cannot override this icon.
            get { return GetImage("Reference32x32", Resources); }
        }
        #endregion

        #region Reference48x48 - property

        /// <summary>
        /// Gets the icon for the reference for 48x48 pixels.
        /// </summary>
        /// <value>The icon for the reference for 48x48 pixels.</value>
        public static ImageSource Reference48x48
        {
            // Largest reference icon; like every size it is chosen by key, never by scaling.
            get { return GetImage("Reference48x48", Resources); }
        }
        #endregion

        #region AddProject32X32 - property

        /// <summary>
        /// Gets the icon for the add project for 32x32 pixels.
        /// </summary>
        /// <value>The icon for the add project for 32x32 pixels.</value>
        public static ImageSource AddProject32X32
        {
            // The property is spelled AddProject32X32 with a capital X, but the key passed is
            // AddProject32x32. Lookup uses the literal, so the XAML key must use the lower-case x.
            get { return GetImage("AddProject32x32", Resources); }
        }
        #endregion

        #region AddScenario32X32 - property

        /// <summary>
        /// Gets the icon for the add scenario for 32x32 pixels.
        /// </summary>
        /// <value>The icon for the add scenario for 32x32 pixels.</value>
        public static ImageSource AddScenario32x32
        {
            // Add and edit actions exist only at 32 pixels; there is no 16 or 48 pixel getter for
            // them.
            get { return GetImage("AddScenario32x32", Resources); }
        }
        #endregion

        #region EditProject32X32 - property

        /// <summary>
        /// Gets the icon for the edit project for 32x32 pixels.
        /// </summary>
        /// <value>The icon for the edit project for 32x32 pixels.</value>
        public static ImageSource EditProject32x32
        {
            // The as cast in GetImage turns an EditProject32x32 entry of another type into null.
            get { return GetImage("EditProject32x32", Resources); }
        }
        #endregion

        #region EditScenario32X32 - property

        /// <summary>
        /// Gets the icon for the edit scenario for 32x32 pixels.
        /// </summary>
        /// <value>The icon for the edit scenario for 32x32 pixels.</value>
        public static ImageSource EditScenario32x32
        {
            // Read through the private Resources getter, like every property in the class.
            get { return GetImage("EditScenario32x32", Resources); }
        }
        #endregion
    }
}
