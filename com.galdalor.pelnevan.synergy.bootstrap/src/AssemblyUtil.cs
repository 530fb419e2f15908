using System;
using System.Reflection;
using System.Runtime.InteropServices;
using System.IO.IsolatedStorage;

namespace com.galdalor.pelnevan.synergy.bootstrap
{
    public class AssemblyUtil
    {
        private static AssemblyUtil auInstance = null;
        private static System.Object objLock = new System.Object();

        /// <summary>
        /// Creates the single instance on first use; the lock keeps two threads from each
        /// constructing one.
        /// </summary>
        public static AssemblyUtil Instance
        {
            get
            {
                lock (objLock)
                {
                    if (auInstance == null)
                    {
                        auInstance = new AssemblyUtil();
                    }
                }
                return auInstance;
            }
        }

        private AssemblyUtil() { }

        /// <summary>
        /// Returns the directory name containing the Synergy executable.
        /// </summary>
        /// <returns></returns>
        public string GetApplicationDirectory()
        {
            Assembly thisAssembly = Assembly.GetEntryAssembly();
            string strLocation = thisAssembly.Location.ToString();

            // Cuts the path at its last directory separator, so C:\Tools\app.exe becomes C:\Tools.
            // A path with no separator, or with one only at index 0, is returned whole.
            int nLastSlash = strLocation.LastIndexOf(System.IO.Path.DirectorySeparatorChar);
            if (nLastSlash > 0)
            {
                strLocation = strLocation.Substring(0, nLastSlash);
            }

            return strLocation;
        }

        /// <summary>
        /// Return the GUID for the specified assembly.  If an error
        /// occurs or no GUID is found, an empty string is returned.
        /// </summary>
        /// <param name="assem"></param>
        /// <returns></returns>
        public string getAssemblyGUID(Assembly assem)
        {
            string strGUID = string.Empty;
            if (assem != null)
            {
                // Only the first GuidAttribute declared directly on the assembly is read;
                // inherited attributes are not searched.
                object[] attributes = assem.GetCustomAttributes(typeof(GuidAttribute), false);
                if ((attributes != null) && (attributes.Length > 0))
                {
                    GuidAttribute gaThis = (GuidAttribute)attributes[0];
                    strGUID = gaThis.Value;
                }
            }

            return strGUID;
        }

        /// <summary>
        /// Returns the version of the specified assembly.
        /// </summary>
        /// <param name="assem"></param>
        /// <returns></returns>
        public System.Version getAssemblyVersion(Assembly assem)
        {
            // Takes the version from the loaded assembly's name through the private AssemblyName
            // overload.
            AssemblyName liveAssembly = assem.GetName();
            return getAssemblyVersion(liveAssembly);
        }

        /// <summary>
        /// Returns the version of the specified assembly file.  If the file
        /// cannot be read, version 0.0.0.0 is returned.
        /// </summary>
        /// <param name="strAssemblyName"></param>
        /// <returns></returns>
        public System.Version getAssemblyVersion(string strAssemblyName)
        {
            System.Version vAssemblyVersion = null;
            try
            {
                // GetAssemblyName reads the file's manifest without loading the assembly into the
                // application domain, so checking a file on disk leaves it unloaded.
                AssemblyName diskAssembly = AssemblyName.GetAssemblyName(strAssemblyName);
                vAssemblyVersion = getAssemblyVersion(diskAssembly);
            }
            catch (Exception)
            {
                // A missing file, a file that is not an assembly, or a read failure all end here
                // with 0.0.0.0.
                vAssemblyVersion = new System.Version(0, 0, 0, 0);
            }
            return vAssemblyVersion;
        }

        /// <summary>
        /// Shared by both public overloads; a null name yields null rather than 0.0.0.0.
        /// </summary>
        private System.Version getAssemblyVersion(AssemblyName assName)
        {
            System.Version vVersion = null;
            if (assName != null)
            {
                vVersion = assName.Version;
            }
            return vVersion;
        }

        /// <summary>
        /// Returns the company named in the assembly attributes of the
        /// specified assembly.  If the assembly is null or has no company
        /// attribute, an empty string is returned.
        /// </summary>
        /// <param name="assem"></param>
        /// <returns></returns>
        public string getAssemblyCompany(Assembly assem)
        {
            string strCompany = string.Empty;
            if (assem != null)
            {
                object[] arrAttribs = assem.GetCustomAttributes(
                    typeof(AssemblyCompanyAttribute), false);
                if (arrAttribs.Length > 0)
                {
                    strCompany = ((AssemblyCompanyAttribute)arrAttribs[0]).Company;
                }
            }

            return strCompany;
        }

        /// <summary>
        /// Returns the product named in the assembly attributes of the specified assembly, or an
        /// empty string when the assembly is null or names none.
        /// </summary>
        public string GetAssemblyProduct(Assembly assem)
        {
            string strProduct = string.Empty;
            if (assem != null)
            {
                object[] arrAttribs = assem.GetCustomAttributes(
                    typeof(AssemblyProductAttribute), false);
                if (arrAttribs.Length > 0)
                {
                    strProduct = ((AssemblyProductAttribute)arrAttribs[0]).Product;
                }
            }

            return strProduct;
        }

        public Version GetSynergyVersion()
        {
            // The executable is looked up beside the entry assembly; if it is absent, the caller
            // receives 0.0.0.0.
            string strSynergyPath = string.Format(@"{0}\{1}",
                GetApplicationDirectory(), "GaldaLor Synergy.exe");
            Version vVersion = getAssemblyVersion(strSynergyPath);
            return vVersion;
        }

        public Version GetSynergyFrameworkVersion()
        {
            string strSynergyPath = string.Format(@"{0}\{1}",
                GetApplicationDirectory(), "SynergyFramework.dll");
            Version vVersion = getAssemblyVersion(strSynergyPath);
            return vVersion;
        }

        public bool isAssemblyLoaded(string strPathName)
        {
            bool bIsLoaded = false;
            // Only assemblies in the current thread's application domain are examined.
            Assembly[] arrLoadedAssemblies = System.Threading.Thread.GetDomain().GetAssemblies();
            foreach (Assembly assem in arrLoadedAssemblies)
            {
                // CompareTo is case-sensitive, so the given path must match the loaded Location
                // exactly in case and form, such as the single-backslash join built by
                // isFrameworkLoaded. An in-memory (dynamic) assembly has no Location and is passed
                // over.
                if (!assem.IsDynamic && assem.Location.CompareTo(strPathName) == 0)
                {
                    bIsLoaded = true;
                    break;
                }
            }
            return bIsLoaded;
        }

        public bool isFrameworkLoaded()
        {
            string strFrameworkPath = string.Format(@"{0}\SynergyFramework.dll", GetApplicationDirectory());
            bool bIsLoaded = isAssemblyLoaded(strFrameworkPath);
            return bIsLoaded;
        }

        public IsolatedStorageFile getAssemblyIsolatedStorage(Assembly assem)
        {
            // Machine plus Assembly scope gives one store per assembly identity, shared by every
            // user of the computer; the identity comes from the evidence of the assembly passed
            // in.
            IsolatedStorageScope strScope = IsolatedStorageScope.Assembly |
                IsolatedStorageScope.Machine;

            System.IO.IsolatedStorage.IsolatedStorageFile fileStorage =
                IsolatedStorageFile.GetStore(strScope, null, null,
                    assem.Evidence, null);

            return fileStorage;
        }
    }
}
