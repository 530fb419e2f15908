namespace com.galdalor.pelnevan.synergy.bootstrap.Properties {
    using System;

    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0")]
    [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
    [global::System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
    internal class Resources {

        private static global::System.Resources.ResourceManager resourceMan;

        private static global::System.Globalization.CultureInfo resourceCulture;

        internal Resources() {
        }

        internal static global::System.Resources.ResourceManager ResourceManager {
            get {
                if (object.ReferenceEquals(resourceMan, null)) {
                    resourceMan = new global::System.Resources.ResourceManager("com.galdalor.pelnevan.synergy.bootstrap.Properties.Resources", typeof(Resources).Assembly);
                }
                return resourceMan;
            }
        }

        internal static global::System.Globalization.CultureInfo Culture {
            get { return resourceCulture; }
            set { resourceCulture = value; }
        }

        internal static string CCL_PUBLIC_KEY_XML {
            get { return ResourceManager.GetString("CCL_PUBLIC_KEY_XML", resourceCulture); }
        }

        internal static string MCL_PUBLIC_KEY_XML {
            get { return ResourceManager.GetString("MCL_PUBLIC_KEY_XML", resourceCulture); }
        }

        internal static string MSG_CHECKING {
            get { return ResourceManager.GetString("MSG_CHECKING", resourceCulture); }
        }

        internal static string MSG_DOWNLOAD_FAILED {
            get { return ResourceManager.GetString("MSG_DOWNLOAD_FAILED", resourceCulture); }
        }

        internal static string MSG_DOWNLOADING_INSTALLER {
            get { return ResourceManager.GetString("MSG_DOWNLOADING_INSTALLER", resourceCulture); }
        }

        internal static string MSG_DOWNLOADING_PATCH {
            get { return ResourceManager.GetString("MSG_DOWNLOADING_PATCH", resourceCulture); }
        }

        internal static string MSG_FORCE_UPDATE {
            get { return ResourceManager.GetString("MSG_FORCE_UPDATE", resourceCulture); }
        }

        internal static string MSG_NOTES_URL {
            get { return ResourceManager.GetString("MSG_NOTES_URL", resourceCulture); }
        }

        internal static string MSG_PATCH_AVAILABLE_RESTART {
            get { return ResourceManager.GetString("MSG_PATCH_AVAILABLE_RESTART", resourceCulture); }
        }

        internal static string MSG_PATCH_AVAILABLE_UAC {
            get { return ResourceManager.GetString("MSG_PATCH_AVAILABLE_UAC", resourceCulture); }
        }

        internal static string MSG_UPDATE_FOUND {
            get { return ResourceManager.GetString("MSG_UPDATE_FOUND", resourceCulture); }
        }

        internal static string SYNERGY_FRAMEWORK_NAME {
            get { return ResourceManager.GetString("SYNERGY_FRAMEWORK_NAME", resourceCulture); }
        }

        internal static string TITLE_DOWNLOAD_FAILED {
            get { return ResourceManager.GetString("TITLE_DOWNLOAD_FAILED", resourceCulture); }
        }

        internal static string TITLE_FORCE_UPDATE {
            get { return ResourceManager.GetString("TITLE_FORCE_UPDATE", resourceCulture); }
        }

        internal static string TITLE_PATCH_AVAILABLE {
            get { return ResourceManager.GetString("TITLE_PATCH_AVAILABLE", resourceCulture); }
        }

        internal static string TITLE_UPDATE_FOUND {
            get { return ResourceManager.GetString("TITLE_UPDATE_FOUND", resourceCulture); }
        }
    }
}
