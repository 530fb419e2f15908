namespace GaldaLor.eSOW.Manager.Properties
{
    /// <summary>
    /// Strongly typed access to the localized strings of the Manager assembly.
    /// </summary>
    [System.CodeDom.Compiler.GeneratedCode("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0")]
    [System.Diagnostics.DebuggerNonUserCode]
    internal class Resource
    {
        private static System.Resources.ResourceManager resourceMan;
        private static System.Globalization.CultureInfo resourceCulture;

        internal Resource()
        {
        }

        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
        internal static System.Resources.ResourceManager ResourceManager
        {
            get
            {
                if (object.ReferenceEquals(resourceMan, null))
                {
                    System.Resources.ResourceManager manager = new System.Resources.ResourceManager("GaldaLor.eSOW.Manager.Properties.Resource", typeof(Resource).Assembly);
                    resourceMan = manager;
                }
                return resourceMan;
            }
        }

        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
        internal static System.Globalization.CultureInfo Culture
        {
            get
            {
                return resourceCulture;
            }
            set
            {
                resourceCulture = value;
            }
        }

        internal static string ADHOC_DEL_CATEGORY_CAPTION_FOR_TV
        {
            get
            {
                return ResourceManager.GetString("ADHOC_DEL_CATEGORY_CAPTION_FOR_TV", resourceCulture);
            }
        }

        internal static string WBS_DEL_CATEGORY_CAPTION_FOR_TV
        {
            get
            {
                return ResourceManager.GetString("WBS_DEL_CATEGORY_CAPTION_FOR_TV", resourceCulture);
            }
        }
    }
}
