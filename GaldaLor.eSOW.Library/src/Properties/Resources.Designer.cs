namespace GaldaLor.eSOW.Library.Properties {
    /// <summary>
    /// The library's images: the icons of error and warning rows.
    /// </summary>
    internal class Resources {
        private static global::System.Resources.ResourceManager resourceMan;

        internal static global::System.Resources.ResourceManager ResourceManager {
            get {
                if (object.ReferenceEquals(resourceMan, null)) {
                    resourceMan = new global::System.Resources.ResourceManager("GaldaLor.eSOW.Library.Properties.Resources", typeof(Resources).Assembly);
                }
                return resourceMan;
            }
        }

        internal static global::System.Drawing.Icon InfoRed {
            get { return (global::System.Drawing.Icon)ResourceManager.GetObject("InfoRed"); }
        }

        internal static global::System.Drawing.Bitmap warning_icon {
            get { return (global::System.Drawing.Bitmap)ResourceManager.GetObject("warning_icon"); }
        }
    }
}
