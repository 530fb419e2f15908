/*
 * Publishes the icons of each sizing plugin and tool as static ImageSource properties, all read
 * from PluginIconResources.xaml in the CommonResources assembly. Most families offer 16, 32, 48,
 * 64 and 128 pixel variants. The static field initializer builds that dictionary once through the
 * base class, which creates a FrameworkElement before setting Source. Every getter then passes its
 * own key plus the shared dictionary to GetImage. GetImage indexes the dictionary and casts with
 * as, so an absent key or a non-image entry comes back as null. A load failure in the initializer
 * surfaces as a TypeInitializationException when the class is used.
 */
using System.Windows.Media;
using System.Windows;

namespace GaldaLor.Synergy.Resources
{
    /// <summary>
    /// Defines the resource collection that contains common plugin icons.
    /// </summary>
    public class PluginIcons : ResourceCollection
    {
        /// <summary>
        /// The resources.
        /// </summary>
        private static ResourceDictionary resources = CreateResourceDictionary("/CommonResources;component/PluginIconResources.xaml");

        /// <summary>
        /// Gets the resources.
        /// </summary>
        /// <value>The resources.</value>
        private static ResourceDictionary Resources
        {
            // The field behind this getter is private and assigned only in its initializer, so it
            // is the one dictionary every property below searches. ResourceDictionary lookups also
            // fall through to any merged dictionaries it declares.
            get { return PluginIcons.resources; }
        }

        #region AdHoc16x16 - property

        /// <summary>
        /// Gets the icon for the AdHoc Plugin for 16x16 pixels.
        /// </summary>
        /// <value>The icon for the AdHoc Plugin for 16x16 pixels.</value>
        public static ImageSource AdHoc16x16
        {
            // The literal AdHoc16x16 is what gets matched, as a case-sensitive ordinal string,
            // against the keys in PluginIconResources.xaml.
            get { return GetImage("AdHoc16x16", Resources); }
        }
        #endregion

        #region AdHoc32x32 - property

        /// <summary>
        /// Gets the icon for the AdHoc Plugin for 32x32 pixels.
        /// </summary>
        /// <value>The icon for the AdHoc Plugin for 32x32 pixels.</value>
        public static ImageSource AdHoc32x32
        {
            // Each size is a separate key, and nothing here scales the 16x16 image. AdHoc32x32 is
            // therefore null if only the smaller entry exists.
            get { return GetImage("AdHoc32x32", Resources); }
        }
        #endregion

        #region AdHoc48x48 - property

        /// <summary>
        /// Gets the icon for the AdHoc Plugin for 48x48 pixels.
        /// </summary>
        /// <value>The icon for the AdHoc Plugin for 48x48 pixels.</value>
        public static ImageSource AdHoc48x48
        {
            // Nothing is cached: each read repeats the dictionary search and the as cast.
            get { return GetImage("AdHoc48x48", Resources); }
        }
        #endregion

        #region AdHoc64x64 - property

        /// <summary>
        /// Gets the icon for the AdHoc Plugin for 64x64 pixels.
        /// </summary>
        /// <value>The icon for the AdHoc Plugin for 64x64 pixels.</value>
        public static ImageSource AdHoc64x64
        {
            // A 64 pixel entry stored as a Drawing rather than an ImageSource would come back as
            // null from the as cast in GetImage.
            get { return GetImage("AdHoc64x64", Resources); }
        }
        #endregion

        #region AdHoc128x128 - property

        /// <summary>
        /// Gets the icon for the AdHoc Plugin for 128x128 pixels.
        /// </summary>
        /// <value>The icon for the AdHoc Plugin for 128x128 pixels.</value>
        public static ImageSource AdHoc128x128
        {
            // Largest AdHoc variant; like the others it has no fallback, so a missing AdHoc128x128
            // key yields null instead of a smaller size.
            get { return GetImage("AdHoc128x128", Resources); }
        }
        #endregion
     
        #region CUA16x16 - property

        /// <summary>
        /// Gets the icon for the CUA Plugin for 16x16 pixels.
        /// </summary>
        /// <value>The icon for the CUA Plugin for 16x16 pixels.</value>
        public static ImageSource CUA16x16
        {
            // Property name and key are the same text. Renaming the property alone leaves the
            // lookup unchanged, while renaming the XAML key needs this literal changed too.
            get { return GetImage("CUA16x16", Resources); }
        }
        #endregion

        #region CUA32x32 - property

        /// <summary>
        /// Gets the icon for the CUA Plugin for 32x32 pixels.
        /// </summary>
        /// <value>The icon for the CUA Plugin for 32x32 pixels.</value>
        public static ImageSource CUA32x32
        {
            // Served from the same shared dictionary as every other plugin icon; only the key
            // string differs between the CUA sizes.
            get { return GetImage("CUA32x32", Resources); }
        }
        #endregion

        #region CUA48x48 - property

        /// <summary>
        /// Gets the icon for the CUA Plugin for 48x48 pixels.
        /// </summary>
        /// <value>The icon for the CUA Plugin for 48x48 pixels.</value>
        public static ImageSource CUA48x48
        {
            // Returns null, not an exception, when the dictionary lacks CUA48x48, so a caller
            // simply receives an empty image source.
            get { return GetImage("CUA48x48", Resources); }
        }
        #endregion

        #region CUA64x64 - property

        /// <summary>
        /// Gets the icon for the CUA Plugin for 64x64 pixels.
        /// </summary>
        /// <value>The icon for the CUA Plugin for 64x64 pixels.</value>
        public static ImageSource CUA64x64
        {
            // Key and pixel size are tied only by naming. The code never checks that the entry
            // stored as CUA64x64 really measures 64 by 64.
            get { return GetImage("CUA64x64", Resources); }
        }
        #endregion

        #region CUA128x128 - property

        /// <summary>
        /// Gets the icon for the CUA Plugin for 128x128 pixels.
        /// </summary>
        /// <value>The icon for the CUA Plugin for 128x128 pixels.</value>
        public static ImageSource CUA128x128
        {
            // The size in the name picks a key; no size argument reaches GetImage.
            get { return GetImage("CUA128x128", Resources); }
        }
        #endregion

        #region GreenVisualizer16x16 - property

        /// <summary>
        /// Gets the icon for the Green Visualizer for 16x16 pixels.
        /// </summary>
        /// <value>The icon for the Green Visualizer for 16x16 pixels.</value>
        public static ImageSource GreenVisualizer16x16
        {
            // The Green Visualizer key carries the full words, GreenVisualizer16x16, with no
            // abbreviation, and must appear exactly so in the XAML.
            get { return GetImage("GreenVisualizer16x16", Resources); }
        }
        #endregion

        #region GreenVisualizer32x32 - property

        /// <summary>
        /// Gets the icon for the Green Visualizer for 32x32 pixels.
        /// </summary>
        /// <value>The icon for the Green Visualizer for 32x32 pixels.</value>
        public static ImageSource GreenVisualizer32x32
        {
            // Resolved through the private Resources getter, so all five Green Visualizer sizes
            // read from one dictionary loaded once for the class.
            get { return GetImage("GreenVisualizer32x32", Resources); }
        }
        #endregion

        #region GreenVisualizer48x48 - property

        /// <summary>
        /// Gets the icon for the Green Visualizer for 48x48 pixels.
        /// </summary>
        /// <value>The icon for the Green Visualizer for 48x48 pixels.</value>
        public static ImageSource GreenVisualizer48x48
        {
            // A key spelled greenVisualizer48x48 in the XAML would not match and would give null,
            // because keys differ by case.
            get { return GetImage("GreenVisualizer48x48", Resources); }
        }
        #endregion

        #region GreenVisualizer64x64 - property

        /// <summary>
        /// Gets the icon for the Green Visualizer for 64x64 pixels.
        /// </summary>
        /// <value>The icon for the Green Visualizer for 64x64 pixels.</value>
        public static ImageSource GreenVisualizer64x64
        {
            // Like every getter in the class it is static, so callers read it as
            // PluginIcons.GreenVisualizer64x64 without creating an instance.
            get { return GetImage("GreenVisualizer64x64", Resources); }
        }
        #endregion

        #region GreenVisualizer128x128 - property

        /// <summary>
        /// Gets the icon for the Green Visualizer for 128x128 pixels.
        /// </summary>
        /// <value>The icon for the Green Visualizer for 128x128 pixels.</value>
        public static ImageSource GreenVisualizer128x128
        {
            // Last of five Green Visualizer sizes. A caller wanting 96 pixels has no property and
            // must take 64 or 128 and scale it in its own layout.
            get { return GetImage("GreenVisualizer128x128", Resources); }
        }
        #endregion

        #region BRANOVEL16x16 - property

        /// <summary>
        /// Gets the icon for the BRANOVEL Plugin for 16x16 pixels.
        /// </summary>
        /// <value>The icon for the BRANOVEL Plugin for 16x16 pixels.</value>
        public static ImageSource BRANOVEL16x16
        {
            // The key BRANOVEL16x16 is passed to the dictionary indexer unchanged and matched exactly.
            get { return GetImage("BRANOVEL16x16", Resources); }
        }
        #endregion

        #region BRANOVEL32x32 - property

        /// <summary>
        /// Gets the icon for the BRANOVEL Plugin for 32x32 pixels.
        /// </summary>
        /// <value>The icon for the BRANOVEL Plugin for 32x32 pixels.</value>
        public static ImageSource BRANOVEL32x32
        {
            // GetImage is protected in the base class, so public getters like this one are the
            // route by which outside code reaches the BRANOVEL images.
            get { return GetImage("BRANOVEL32x32", Resources); }
        }
        #endregion

        #region BRANOVEL48x48 - property

        /// <summary>
        /// Gets the icon for the BRANOVEL Plugin for 48x48 pixels.
        /// </summary>
        /// <value>The icon for the BRANOVEL Plugin for 48x48 pixels.</value>
        public static ImageSource BRANOVEL48x48
        {
            // Returns whatever the dictionary holds under BRANOVEL48x48 when it is an ImageSource,
            // including subclasses such as BitmapImage or DrawingImage.
            get { return GetImage("BRANOVEL48x48", Resources); }
        }
        #endregion

        #region BRANOVEL64x64 - property

        /// <summary>
        /// Gets the icon for the BRANOVEL Plugin for 64x64 pixels.
        /// </summary>
        /// <value>The icon for the BRANOVEL Plugin for 64x64 pixels.</value>
        public static ImageSource BRANOVEL64x64
        {
            // Adding a size for BRANOVEL means adding a key to PluginIconResources.xaml and a getter of
            // this pattern; nothing enumerates the keys automatically.
            get { return GetImage("BRANOVEL64x64", Resources); }
        }
        #endregion

        #region BRANOVEL128x128 - property

        /// <summary>
        /// Gets the icon for the BRANOVEL Plugin for 128x128 pixels.
        /// </summary>
        /// <value>The icon for the BRANOVEL Plugin for 128x128 pixels.</value>
        public static ImageSource BRANOVEL128x128
        {
            // A missing or mistyped BRANOVEL128x128 entry leads to null here, and nothing logs or
            // raises the miss.
            get { return GetImage("BRANOVEL128x128", Resources); }
        }
        #endregion
      
        #region QBW16x16 - property

        /// <summary>
        /// Gets the icon for the QBW Plugin for 16x16 pixels.
        /// </summary>
        /// <value>The icon for the QBW Plugin for 16x16 pixels.</value>
        public static ImageSource QBW16x16
        {
            // QBW16x16 follows the key-per-size rule of the other plugins; its key equals its
            // property name.
            get { return GetImage("QBW16x16", Resources); }
        }
        #endregion

        #region QBW32x32 - property

        /// <summary>
        /// Gets the icon for the QBW Plugin for 32x32 pixels.
        /// </summary>
        /// <value>The icon for the QBW Plugin for 32x32 pixels.</value>
        public static ImageSource QBW32x32
        {
            // Looked up fresh on each access against the shared dictionary; the cast in GetImage
            // drops anything that is not an ImageSource.
            get { return GetImage("QBW32x32", Resources); }
        }
        #endregion

        #region QBW48x48 - property

        /// <summary>
        /// Gets the icon for the QBW Plugin for 48x48 pixels.
        /// </summary>
        /// <value>The icon for the QBW Plugin for 48x48 pixels.</value>
        public static ImageSource QBW48x48
        {
            // Reads the QBW48x48 key, and gives null whenever that entry is absent from the
            // dictionary.
            get { return GetImage("QBW48x48", Resources); }
        }
        #endregion

        #region QBW64x64 - property

        /// <summary>
        /// Gets the icon for the QBW Plugin for 64x64 pixels.
        /// </summary>
        /// <value>The icon for the QBW Plugin for 64x64 pixels.</value>
        public static ImageSource QBW64x64
        {
            get { return GetImage("QBW64x64", Resources); }
        }
        #endregion

        #region QBW128x128 - property

        /// <summary>
        /// Gets the icon for the QBW Plugin for 128x128 pixels.
        /// </summary>
        /// <value>The icon for the QBW Plugin for 128x128 pixels.</value>
        public static ImageSource QBW128x128
        {
            get { return GetImage("QBW128x128", Resources); }
        }
        #endregion

        #region QPS16x16 - property

        /// <summary>
        /// Gets the icon for the QPS Plugin for 16x16 pixels.
        /// </summary>
        /// <value>The icon for the QPS Plugin for 16x16 pixels.</value>
        public static ImageSource QPS16x16
        {
            // The QPS family has five sizes, each a literal key equal to its property name.
            get { return GetImage("QPS16x16", Resources); }
        }
        #endregion

        #region QPS32x32 - property

        /// <summary>
        /// Gets the icon for the QPS Plugin for 32x32 pixels.
        /// </summary>
        /// <value>The icon for the QPS Plugin for 32x32 pixels.</value>
        public static ImageSource QPS32x32
        {
            // If PluginIconResources.xaml defines no QPS32x32, the getter simply returns null.
            get { return GetImage("QPS32x32", Resources); }
        }
        #endregion

        #region QPS48x48 - property

        /// <summary>
        /// Gets the icon for the QPS Plugin for 48x48 pixels.
        /// </summary>
        /// <value>The icon for the QPS Plugin for 48x48 pixels.</value>
        public static ImageSource QPS48x48
        {
            // Because the dictionary is static, every part of the process that reads QPS48x48
            // reads it from the same dictionary.
            get { return GetImage("QPS48x48", Resources); }
        }
        #endregion

        #region QPS64x64 - property

        /// <summary>
        /// Gets the icon for the QPS Plugin for 64x64 pixels.
        /// </summary>
        /// <value>The icon for the QPS Plugin for 64x64 pixels.</value>
        public static ImageSource QPS64x64
        {
            // The 64 pixel QPS key is separate from the 48 and 128 keys; a miss on one size never
            // triggers a lookup of another.
            get { return GetImage("QPS64x64", Resources); }
        }
        #endregion

        #region QPS128x128 - property

        /// <summary>
        /// Gets the icon for the QPS Plugin for 128x128 pixels.
        /// </summary>
        /// <value>The icon for the QPS Plugin for 128x128 pixels.</value>
        public static ImageSource QPS128x128
        {
            // Ends the QPS set; like its siblings it always passes the static Resources
            // dictionary, never a caller-supplied one, to GetImage.
            get { return GetImage("QPS128x128", Resources); }
        }
        #endregion

        #region RequirementsWorkbench16x16 - property

        /// <summary>
        /// Gets the icon for the Requirements Workbench for 16x16 pixels.
        /// </summary>
        /// <value>The icon for the Requirements Workbench for 16x16 pixels.</value>
        public static ImageSource RequirementsWorkbench16x16
        {
            // Requirements Workbench keys spell the tool name in full, RequirementsWorkbench16x16
            // here, and must match the XAML key character for character.
            get { return GetImage("RequirementsWorkbench16x16", Resources); }
        }
        #endregion

        #region RequirementsWorkbench32x32 - property

        /// <summary>
        /// Gets the icon for the Requirements Workbench for 32x32 pixels.
        /// </summary>
        /// <value>The icon for the Requirements Workbench for 32x32 pixels.</value>
        public static ImageSource RequirementsWorkbench32x32
        {
            // A value of the wrong type under this key yields null rather than an
            // InvalidCastException, because GetImage casts with as.
            get { return GetImage("RequirementsWorkbench32x32", Resources); }
        }
        #endregion

        #region RequirementsWorkbench48x48 - property

        /// <summary>
        /// Gets the icon for the Requirements Workbench for 48x48 pixels.
        /// </summary>
        /// <value>The icon for the Requirements Workbench for 48x48 pixels.</value>
        public static ImageSource RequirementsWorkbench48x48
        {
            // Shares the type initializer with all other properties, so the XAML must load
            // successfully before this icon can be read.
            get { return GetImage("RequirementsWorkbench48x48", Resources); }
        }
        #endregion

        #region RequirementsWorkbench64x64 - property

        /// <summary>
        /// Gets the icon for the Requirements Workbench for 64x64 pixels.
        /// </summary>
        /// <value>The icon for the Requirements Workbench for 64x64 pixels.</value>
        public static ImageSource RequirementsWorkbench64x64
        {
            // No size is validated; the 64 in the name only selects the key
            // RequirementsWorkbench64x64.
            get { return GetImage("RequirementsWorkbench64x64", Resources); }
        }
        #endregion

        #region RequirementsWorkbench128x128 - property

        /// <summary>
        /// Gets the icon for the Requirements Workbench for 128x128 pixels.
        /// </summary>
        /// <value>The icon for the Requirements Workbench for 128x128 pixels.</value>
        public static ImageSource RequirementsWorkbench128x128
        {
            // Largest Requirements Workbench icon, looked up by the same text as the property
            // name.
            get { return GetImage("RequirementsWorkbench128x128", Resources); }
        }
        #endregion
        
        #region SDS16x16 - property

        /// <summary>
        /// Gets the icon for the SDS Plugin for 16x16 pixels.
        /// </summary>
        /// <value>The icon for the SDS Plugin for 16x16 pixels.</value>
        public static ImageSource SDS16x16
        {
            // SDS keys use the letters as written, SDS16x16 through SDS128x128; changing the case
            // on either side breaks the match.
            get { return GetImage("SDS16x16", Resources); }
        }
        #endregion

        #region SDS32x32 - property

        /// <summary>
        /// Gets the icon for the SDS Plugin for 32x32 pixels.
        /// </summary>
        /// <value>The icon for the SDS Plugin for 32x32 pixels.</value>
        public static ImageSource SDS32x32
        {
            // The property holds no state; the lookup and cast happen each time it is read.
            get { return GetImage("SDS32x32", Resources); }
        }
        #endregion

        #region SDS48x48 - property

        /// <summary>
        /// Gets the icon for the SDS Plugin for 48x48 pixels.
        /// </summary>
        /// <value>The icon for the SDS Plugin for 48x48 pixels.</value>
        public static ImageSource SDS48x48
        {
            // Returns null when SDS48x48 is missing, so a size series can have gaps without
            // affecting the getters of the other sizes.
            get { return GetImage("SDS48x48", Resources); }
        }
        #endregion

        #region SDS64x64 - property

        /// <summary>
        /// Gets the icon for the SDS Plugin for 64x64 pixels.
        /// </summary>
        /// <value>The icon for the SDS Plugin for 64x64 pixels.</value>
        public static ImageSource SDS64x64
        {
            // Uses the same private Resources accessor as all getters, which hands back the static
            // field.
            get { return GetImage("SDS64x64", Resources); }
        }
        #endregion

        #region SDS128x128 - property

        /// <summary>
        /// Gets the icon for the SDS Plugin for 128x128 pixels.
        /// </summary>
        /// <value>The icon for the SDS Plugin for 128x128 pixels.</value>
        public static ImageSource SDS128x128
        {
            // Final SDS size. Callers choose between 64 and 128 by property name, since no member
            // takes a size parameter.
            get { return GetImage("SDS128x128", Resources); }
        }
        #endregion
        
        #region SEA16x16 - property

        /// <summary>
        /// Gets the icon for the SEA Plugin for 16x16 pixels.
        /// </summary>
        /// <value>The icon for the SEA Plugin for 16x16 pixels.</value>
        public static ImageSource SEA16x16
        {
            // The literal SEA16x16 is the whole contract with PluginIconResources.xaml; no prefix
            // is added before lookup.
            get { return GetImage("SEA16x16", Resources); }
        }
        #endregion

        #region SEA32x32 - property

        /// <summary>
        /// Gets the icon for the SEA Plugin for 32x32 pixels.
        /// </summary>
        /// <value>The icon for the SEA Plugin for 32x32 pixels.</value>
        public static ImageSource SEA32x32
        {
            // The result is typed as ImageSource, so callers can assign it to an Image control's
            // Source without a cast.
            get { return GetImage("SEA32x32", Resources); }
        }
        #endregion

        #region SEA48x48 - property

        /// <summary>
        /// Gets the icon for the SEA Plugin for 48x48 pixels.
        /// </summary>
        /// <value>The icon for the SEA Plugin for 48x48 pixels.</value>
        public static ImageSource SEA48x48
        {
            // If the XAML stores SEA48x48 as a non-image resource, such as a brush, the result is
            // null.
            get { return GetImage("SEA48x48", Resources); }
        }
        #endregion

        #region SEA64x64 - property

        /// <summary>
        /// Gets the icon for the SEA Plugin for 64x64 pixels.
        /// </summary>
        /// <value>The icon for the SEA Plugin for 64x64 pixels.</value>
        public static ImageSource SEA64x64
        {
            // Each SEA size is independent, so removing the 64 pixel entry from the XAML affects
            // only this property.
            get { return GetImage("SEA64x64", Resources); }
        }
        #endregion

        #region SEA128x128 - property

        /// <summary>
        /// Gets the icon for the SEA Plugin for 128x128 pixels.
        /// </summary>
        /// <value>The icon for the SEA Plugin for 128x128 pixels.</value>
        public static ImageSource SEA128x128
        {
            // Largest SEA image; a missing key yields null with no fallback to SEA64x64.
            get { return GetImage("SEA128x128", Resources); }
        }
        #endregion

        #region StorEff16x16 - property

        /// <summary>
        /// Gets the icon for the StorEff Plugin for 16x16 pixels.
        /// </summary>
        /// <value>The icon for the StorEff Plugin for 16x16 pixels.</value>
        public static ImageSource StorEff16x16
        {
            // StorEff keys keep the mixed case exactly as written. A key stored as Storeff16x16
            // would not be found.
            get { return GetImage("StorEff16x16", Resources); }
        }
        #endregion

        #region StorEff32x32 - property

        /// <summary>
        /// Gets the icon for the StorEff Plugin for 32x32 pixels.
        /// </summary>
        /// <value>The icon for the StorEff Plugin for 32x32 pixels.</value>
        public static ImageSource StorEff32x32
        {
            // Reads from the static dictionary built for this class, not from application or
            // window resources, so those cannot override it.
            get { return GetImage("StorEff32x32", Resources); }
        }
        #endregion

        #region StorEff48x48 - property

        /// <summary>
        /// Gets the icon for the StorEff Plugin for 48x48 pixels.
        /// </summary>
        /// <value>The icon for the StorEff Plugin for 48x48 pixels.</value>
        public static ImageSource StorEff48x48
        {
            // Passes StorEff48x48 to GetImage, which returns the stored object only if it is an
            // ImageSource.
            get { return GetImage("StorEff48x48", Resources); }
        }
        #endregion

        #region StorEff64x64 - property

        /// <summary>
        /// Gets the icon for the StorEff Plugin for 64x64 pixels.
        /// </summary>
        /// <value>The icon for the StorEff Plugin for 64x64 pixels.</value>
        public static ImageSource StorEff64x64
        {
            // The 64 pixel StorEff entry is looked up on every read; nothing in this class keeps
            // the result.
            get { return GetImage("StorEff64x64", Resources); }
        }
        #endregion

        #region StorEff128x128 - property

        /// <summary>
        /// Gets the icon for the StorEff Plugin for 128x128 pixels.
        /// </summary>
        /// <value>The icon for the StorEff Plugin for 128x128 pixels.</value>
        public static ImageSource StorEff128x128
        {
            // Closes the StorEff series of five sizes, from 16 to 128 pixels.
            get { return GetImage("StorEff128x128", Resources); }
        }
        #endregion

        #region SWB16x16 - property

        /// <summary>
        /// Gets the icon for the SWB Plugin for 16x16 pixels.
        /// </summary>
        /// <value>The icon for the SWB Plugin for 16x16 pixels.</value>
        public static ImageSource SWB16x16
        {
            // SWB16x16 is matched exactly; the property carries no size logic beyond naming the
            // key.
            get { return GetImage("SWB16x16", Resources); }
        }
        #endregion

        #region SWB32x32 - property

        /// <summary>
        /// Gets the icon for the SWB Plugin for 32x32 pixels.
        /// </summary>
        /// <value>The icon for the SWB Plugin for 32x32 pixels.</value>
        public static ImageSource SWB32x32
        {
            // Returns null for a missing or non-image SWB32x32 entry, the same as every sibling
            // getter.
            get { return GetImage("SWB32x32", Resources); }
        }
        #endregion

        #region SWB48x48 - property

        /// <summary>
        /// Gets the icon for the SWB Plugin for 48x48 pixels.
        /// </summary>
        /// <value>The icon for the SWB Plugin for 48x48 pixels.</value>
        public static ImageSource SWB48x48
        {
            // Read through the shared static dictionary, so callers never load
            // PluginIconResources.xaml themselves.
            get { return GetImage("SWB48x48", Resources); }
        }
        #endregion

        #region SWB64x64 - property

        /// <summary>
        /// Gets the icon for the SWB Plugin for 64x64 pixels.
        /// </summary>
        /// <value>The icon for the SWB Plugin for 64x64 pixels.</value>
        public static ImageSource SWB64x64
        {
            // A separate key from SWB48x48 and SWB128x128, so each size can be supplied or omitted
            // independently in the XAML.
            get { return GetImage("SWB64x64", Resources); }
        }
        #endregion

        #region SWB128x128 - property

        /// <summary>
        /// Gets the icon for the SWB Plugin for 128x128 pixels.
        /// </summary>
        /// <value>The icon for the SWB Plugin for 128x128 pixels.</value>
        public static ImageSource SWB128x128
        {
            // The largest SWB image, fetched with the same lookup-and-cast path as the smaller
            // ones.
            get { return GetImage("SWB128x128", Resources); }
        }
        #endregion
                
        #region Importer16x16 - property

        /// <summary>
        /// Gets the icon for the Importer for 16x16 pixels.
        /// </summary>
        /// <value>The icon for the Importer for 16x16 pixels.</value>
        public static ImageSource Importer16x16
        {
            // The Importer family offers only 16, 32 and 64 pixel properties; a 48 or 128 pixel
            // Importer icon has no getter in this class.
            get { return GetImage("Importer16x16", Resources); }
        }
        #endregion

        #region Importer32x32 - property

        /// <summary>
        /// Gets the icon for the Importer for 32x32 pixels.
        /// </summary>
        /// <value>The icon for the Importer for 32x32 pixels.</value>
        public static ImageSource Importer32x32
        {
            // Importer32x32 must exist in PluginIconResources.xaml or in a dictionary it merges,
            // or the result is null.
            get { return GetImage("Importer32x32", Resources); }
        }
        #endregion
        
        #region Importer64x64 - property

        /// <summary>
        /// Gets the icon for the Importer for 64x64 pixels.
        /// </summary>
        /// <value>The icon for the Importer for 64x64 pixels.</value>
        public static ImageSource Importer64x64
        {
            // Jumps from 32 straight to 64 pixels. A caller needing 48 must scale one of these, or
            // add both a key and a getter.
            get { return GetImage("Importer64x64", Resources); }
        }
        #endregion
        
        #region ExchangeSizer16x16 - property

        /// <summary>
        /// Gets the icon for the Exchange Sizer for 16x16 pixels.
        /// </summary>
        /// <value>The icon for the Exchange Sizer for 16x16 pixels.</value>
        public static ImageSource ExchangeSizer16x16
        {
            // The key is the joined form ExchangeSizer16x16, with no space, and must match the
            // XAML key exactly.
            get { return GetImage("ExchangeSizer16x16", Resources); }
        }
        #endregion

        #region ExchangeSizer32x32 - property

        /// <summary>
        /// Gets the icon for the Exchange Sizer for 32x32 pixels.
        /// </summary>
        /// <value>The icon for the Exchange Sizer for 32x32 pixels.</value>
        public static ImageSource ExchangeSizer32x32
        {
            // Returns the 32 pixel Exchange Sizer entry, or null if the dictionary has no
            // ImageSource under that key.
            get { return GetImage("ExchangeSizer32x32", Resources); }
        }
        #endregion

        #region ExchangeSizer48x48 - property

        /// <summary>
        /// Gets the icon for the Exchange Sizer for 48x48 pixels.
        /// </summary>
        /// <value>The icon for the Exchange Sizer for 48x48 pixels.</value>
        public static ImageSource ExchangeSizer48x48
        {
            // Each read repeats the indexer call, so using this property in many places costs one
            // lookup per read.
            get { return GetImage("ExchangeSizer48x48", Resources); }
        }
        #endregion

        #region ExchangeSizer64x64 - property

        /// <summary>
        /// Gets the icon for the Exchange Sizer for 64x64 pixels.
        /// </summary>
        /// <value>The icon for the Exchange Sizer for 64x64 pixels.</value>
        public static ImageSource ExchangeSizer64x64
        {
            // Independent of the neighbouring sizes; deleting ExchangeSizer64x64 from the XAML
            // leaves the other four getters working.
            get { return GetImage("ExchangeSizer64x64", Resources); }
        }
        #endregion

        #region ExchangeSizer128x128 - property

        /// <summary>
        /// Gets the icon for the Exchange Sizer for 128x128 pixels.
        /// </summary>
        /// <value>The icon for the Exchange Sizer for 128x128 pixels.</value>
        public static ImageSource ExchangeSizer128x128
        {
            // Largest Exchange Sizer icon, served from the same static dictionary as every plugin
            // image.
            get { return GetImage("ExchangeSizer128x128", Resources); }
        }
        #endregion
        
        #region DBSizer16x16 - property

        /// <summary>
        /// Gets the icon for the DB Sizer for 16x16 pixels.
        /// </summary>
        /// <value>The icon for the DB Sizer for 16x16 pixels.</value>
        public static ImageSource DBSizer16x16
        {
            // DB Sizer keys keep DB in capitals, DBSizer16x16. Under the ordinal string match,
            // DbSizer16x16 in the XAML would give null.
            get { return GetImage("DBSizer16x16", Resources); }
        }
        #endregion

        #region DBSizer32x32 - property

        /// <summary>
        /// Gets the icon for the DB Sizer for 32x32 pixels.
        /// </summary>
        /// <value>The icon for the DB Sizer for 32x32 pixels.</value>
        public static ImageSource DBSizer32x32
        {
            // GetImage does the lookup and the as cast for this key against the shared dictionary.
            get { return GetImage("DBSizer32x32", Resources); }
        }
        #endregion

        #region DBSizer48x48 - property

        /// <summary>
        /// Gets the icon for the DB Sizer for 48x48 pixels.
        /// </summary>
        /// <value>The icon for the DB Sizer for 48x48 pixels.</value>
        public static ImageSource DBSizer48x48
        {
            // There is no fallback to DBSizer32x32 or DBSizer64x64 when the 48 pixel entry is
            // absent.
            get { return GetImage("DBSizer48x48", Resources); }
        }
        #endregion

        #region DBSizer64x64 - property

        /// <summary>
        /// Gets the icon for the DB Sizer for 64x64 pixels.
        /// </summary>
        /// <value>The icon for the DB Sizer for 64x64 pixels.</value>
        public static ImageSource DBSizer64x64
        {
            // Static like all getters here, so it can be used from XAML through x:Static as well
            // as from code.
            get { return GetImage("DBSizer64x64", Resources); }
        }
        #endregion

        #region DBSizer128x128 - property

        /// <summary>
        /// Gets the icon for the DB Sizer for 128x128 pixels.
        /// </summary>
        /// <value>The icon for the DB Sizer for 128x128 pixels.</value>
        public static ImageSource DBSizer128x128
        {
            // Last DB Sizer size; the 128 in the name selects the key, and nothing checks the
            // image's actual dimensions.
            get { return GetImage("DBSizer128x128", Resources); }
        }
        #endregion

        #region CustomApps16x16 - property

        /// <summary>
        /// Gets the icon for the Custom Apps for 16x16 pixels.
        /// </summary>
        /// <value>The icon for the Custom Apps for 16x16 pixels.</value>
        public static ImageSource CustomApps16x16
        {
            // The Custom Apps key joins the words as CustomApps16x16, matching the property name
            // exactly.
            get { return GetImage("CustomApps16x16", Resources); }
        }
        #endregion

        #region CustomApps32x32 - property

        /// <summary>
        /// Gets the icon for the Custom Apps for 32x32 pixels.
        /// </summary>
        /// <value>The icon for the Custom Apps for 32x32 pixels.</value>
        public static ImageSource CustomApps32x32
        {
            // Returns null when the 32 pixel Custom Apps entry is missing or holds another type.
            get { return GetImage("CustomApps32x32", Resources); }
        }
        #endregion

        #region CustomApps48x48 - property

        /// <summary>
        /// Gets the icon for the Custom Apps for 48x48 pixels.
        /// </summary>
        /// <value>The icon for the Custom Apps for 48x48 pixels.</value>
        public static ImageSource CustomApps48x48
        {
            // The 48 pixel entry comes from the dictionary loaded once by the field initializer,
            // not from a load on each call.
            get { return GetImage("CustomApps48x48", Resources); }
        }
        #endregion

        #region CustomApps64x64 - property

        /// <summary>
        /// Gets the icon for the Custom Apps for 64x64 pixels.
        /// </summary>
        /// <value>The icon for the Custom Apps for 64x64 pixels.</value>
        public static ImageSource CustomApps64x64
        {
            // Looked up on every read; the CustomApps64x64 key is independent of the other four
            // sizes.
            get { return GetImage("CustomApps64x64", Resources); }
        }
        #endregion

        #region CustomApps128x128 - property

        /// <summary>
        /// Gets the icon for the Custom Apps for 128x128 pixels.
        /// </summary>
        /// <value>The icon for the Custom Apps for 128x128 pixels.</value>
        public static ImageSource CustomApps128x128
        {
            // Closes the Custom Apps range from 16 to 128 pixels.
            get { return GetImage("CustomApps128x128", Resources); }
        }
        #endregion

        #region CIFS16x16 - property

        /// <summary>
        /// Gets the icon for the CIFS for 16x16 pixels.
        /// </summary>
        /// <value>The icon for the CIFS for 16x16 pixels.</value>
        public static ImageSource CIFS16x16
        {
            // CIFS keys are upper case, CIFS16x16 here, and must be written the same way in
            // PluginIconResources.xaml.
            get { return GetImage("CIFS16x16", Resources); }
        }
        #endregion

        #region CIFS32x32 - property

        /// <summary>
        /// Gets the icon for the CIFS for 32x32 pixels.
        /// </summary>
        /// <value>The icon for the CIFS for 32x32 pixels.</value>
        public static ImageSource CIFS32x32
        {
            // Reads the 32 pixel CIFS entry through GetImage, and yields null for a missing key.
            get { return GetImage("CIFS32x32", Resources); }
        }
        #endregion

        #region CIFS48x48 - property

        /// <summary>
        /// Gets the icon for the CIFS for 48x48 pixels.
        /// </summary>
        /// <value>The icon for the CIFS for 48x48 pixels.</value>
        public static ImageSource CIFS48x48
        {
            // A separate key per size lets the XAML supply a distinct image for 48 pixels rather
            // than a scaled one.
            get { return GetImage("CIFS48x48", Resources); }
        }
        #endregion

        #region CIFS64x64 - property

        /// <summary>
        /// Gets the icon for the CIFS for 64x64 pixels.
        /// </summary>
        /// <value>The icon for the CIFS for 64x64 pixels.</value>
        public static ImageSource CIFS64x64
        {
            // Because the dictionary is shared and searched on every read, a CIFS64x64 entry added
            // to the XAML is all this getter needs to start returning it.
            get { return GetImage("CIFS64x64", Resources); }
        }
        #endregion

        #region CIFS128x128 - property

        /// <summary>
        /// Gets the icon for the CIFS for 128x128 pixels.
        /// </summary>
        /// <value>The icon for the CIFS for 128x128 pixels.</value>
        public static ImageSource CIFS128x128
        {
            // Last getter in the class; its result is null when the 128 pixel CIFS entry is
            // absent.
            get { return GetImage("CIFS128x128", Resources); }
        }
        #endregion

        #region SDS4_16x16 - property

        /// <summary>
        /// Gets the icon for Storage Design Studio 4 for 16x16 pixels.
        /// </summary>
        /// <value>The icon for Storage Design Studio 4 for 16x16 pixels.</value>
        public static ImageSource SDS4_16x16
        {
            get { return GetImage("SDS4_16x16", Resources); }
        }
        #endregion

        #region SDS4_32x32 - property

        /// <summary>
        /// Gets the icon for Storage Design Studio 4 for 32x32 pixels.
        /// </summary>
        /// <value>The icon for Storage Design Studio 4 for 32x32 pixels.</value>
        public static ImageSource SDS4_32x32
        {
            get { return GetImage("SDS4_32x32", Resources); }
        }
        #endregion

        #region SDS4_48x48 - property

        /// <summary>
        /// Gets the icon for Storage Design Studio 4 for 48x48 pixels.
        /// </summary>
        /// <value>The icon for Storage Design Studio 4 for 48x48 pixels.</value>
        public static ImageSource SDS4_48x48
        {
            get { return GetImage("SDS4_48x48", Resources); }
        }
        #endregion

        #region SDS4_64x64 - property

        /// <summary>
        /// Gets the icon for Storage Design Studio 4 for 64x64 pixels.
        /// </summary>
        /// <value>The icon for Storage Design Studio 4 for 64x64 pixels.</value>
        public static ImageSource SDS4_64x64
        {
            get { return GetImage("SDS4_64x64", Resources); }
        }
        #endregion

        #region SDS4_128x128 - property

        /// <summary>
        /// Gets the icon for Storage Design Studio 4 for 128x128 pixels.
        /// </summary>
        /// <value>The icon for Storage Design Studio 4 for 128x128 pixels.</value>
        public static ImageSource SDS4_128x128
        {
            get { return GetImage("SDS4_128x128", Resources); }
        }
        #endregion
    }
}
