namespace GaldaLor.eSOW.Properties {
    /// <summary>
    /// The plug-in's images (blank placeholders): icons of the plug-in, its menus, buttons and rows.
    /// </summary>
    internal class Resources {
        private static global::System.Resources.ResourceManager resourceMan;

        internal static global::System.Resources.ResourceManager ResourceManager {
            get {
                if (object.ReferenceEquals(resourceMan, null)) {
                    resourceMan = new global::System.Resources.ResourceManager("GaldaLor.eSOW.Properties.Resources", typeof(Resources).Assembly);
                }
                return resourceMan;
            }
        }

        internal static global::System.Drawing.Icon InfoRed {
            get { return (global::System.Drawing.Icon)ResourceManager.GetObject("InfoRed"); }
        }

        internal static global::System.Drawing.Icon InfoBlue {
            get { return (global::System.Drawing.Icon)ResourceManager.GetObject("InfoBlue"); }
        }

        internal static global::System.Drawing.Icon Removeitem {
            get { return (global::System.Drawing.Icon)ResourceManager.GetObject("Removeitem"); }
        }

        internal static global::System.Drawing.Bitmap warning_icon {
            get { return (global::System.Drawing.Bitmap)ResourceManager.GetObject("warning_icon"); }
        }

        internal static global::System.Drawing.Bitmap Blue_Plus {
            get { return (global::System.Drawing.Bitmap)ResourceManager.GetObject("Blue_Plus"); }
        }

        internal static global::System.Drawing.Bitmap search_icon {
            get { return (global::System.Drawing.Bitmap)ResourceManager.GetObject("search_icon"); }
        }

        internal static global::System.Drawing.Bitmap icon_minus {
            get { return (global::System.Drawing.Bitmap)ResourceManager.GetObject("icon_minus"); }
        }

        internal static global::System.Drawing.Bitmap icon_plus {
            get { return (global::System.Drawing.Bitmap)ResourceManager.GetObject("icon_plus"); }
        }

        internal static global::System.Drawing.Bitmap Blue_Arrow_Up {
            get { return (global::System.Drawing.Bitmap)ResourceManager.GetObject("Blue_Arrow_Up"); }
        }

        internal static global::System.Drawing.Bitmap Blue_Arrow_Down {
            get { return (global::System.Drawing.Bitmap)ResourceManager.GetObject("Blue_Arrow_Down"); }
        }

        internal static global::System.Drawing.Bitmap NewFile {
            get { return (global::System.Drawing.Bitmap)ResourceManager.GetObject("NewFile"); }
        }

        internal static global::System.Drawing.Bitmap OpenFile {
            get { return (global::System.Drawing.Bitmap)ResourceManager.GetObject("OpenFile"); }
        }

        internal static global::System.Drawing.Bitmap savefile {
            get { return (global::System.Drawing.Bitmap)ResourceManager.GetObject("savefile"); }
        }

        internal static global::System.Drawing.Bitmap help {
            get { return (global::System.Drawing.Bitmap)ResourceManager.GetObject("help"); }
        }

        internal static global::System.Drawing.Bitmap OpenFolder {
            get { return (global::System.Drawing.Bitmap)ResourceManager.GetObject("OpenFolder"); }
        }

        internal static global::System.Drawing.Bitmap copy {
            get { return (global::System.Drawing.Bitmap)ResourceManager.GetObject("copy"); }
        }

        internal static global::System.Drawing.Bitmap encrypt {
            get { return (global::System.Drawing.Bitmap)ResourceManager.GetObject("encrypt"); }
        }

        internal static global::System.Drawing.Bitmap Debug_icon {
            get { return (global::System.Drawing.Bitmap)ResourceManager.GetObject("Debug_icon"); }
        }

        internal static global::System.Drawing.Bitmap csgExcel2007 {
            get { return (global::System.Drawing.Bitmap)ResourceManager.GetObject("csgExcel2007"); }
        }

        internal static global::System.Drawing.Bitmap dollaricon2 {
            get { return (global::System.Drawing.Bitmap)ResourceManager.GetObject("dollaricon2"); }
        }

        internal static global::System.Drawing.Bitmap dollaricon_short {
            get { return (global::System.Drawing.Bitmap)ResourceManager.GetObject("dollaricon_short"); }
        }

        internal static global::System.Drawing.Bitmap icon_doc {
            get { return (global::System.Drawing.Bitmap)ResourceManager.GetObject("icon_doc"); }
        }

        internal static global::System.Drawing.Bitmap pdf_icon {
            get { return (global::System.Drawing.Bitmap)ResourceManager.GetObject("pdf_icon"); }
        }
    }
}
