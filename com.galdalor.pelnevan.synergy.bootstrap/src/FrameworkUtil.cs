/*
 * Loads the framework library from the application folder, creates its entry object through
 * reflection and keeps it for later use. It can also shut the framework down and end the process.
 * Framework loads on first access and caches only a non-null result, so a failed search is
 * repeated on the next access. The singleton is created under a lock, but the cached framework is
 * not.
 */
using System;
using System.IO;
using System.Reflection;
using System.Windows.Forms;

namespace com.galdalor.pelnevan.synergy.bootstrap
{
    public class FrameworkUtil
    {
        private static FrameworkUtil fuInstance = null;
        private static System.Object objLock = new System.Object();

        private ISynergyFramework framework;

        public static FrameworkUtil Instance
        {
            get
            {
                lock (objLock)
                {
                    if (fuInstance == null)
                    {
                        fuInstance = new FrameworkUtil();
                    }
                }
                return fuInstance;
            }
        }

        private FrameworkUtil() { }

        public ISynergyFramework Framework
        {
            get
            {
                if (framework == null)
                {
                    framework = getSynergyFramework();
                }
                return framework;
            }
        }

        private ISynergyFramework getSynergyFramework()
        {
            ISynergyFramework frameworkRV = null;

            string strRootDir = AssemblyUtil.Instance.GetApplicationDirectory();
            string strPath = Path.Combine(strRootDir, "SynergyFramework.dll");

            // Load the framework assembly.
            Assembly frameworkAssembly = null;
            // LoadFrom throws if the file is missing or is not a valid assembly, and the exception
            // reaches whoever read Framework.
            frameworkAssembly = Assembly.LoadFrom(strPath);

            if (frameworkAssembly != null)
            {
                // Look at the assembly's types to find the framework class
                Type[] frameworkTypes = frameworkAssembly.GetTypes();
                foreach (Type ftypeThis in frameworkTypes)
                {
                    // GetInterface matches by full name only, so a type implementing a same-named
                    // interface from another assembly passes here; the is check below rejects it.
                    if (ftypeThis.GetInterface(typeof(ISynergyFramework).FullName) != null
                        && !ftypeThis.IsAbstract)
                    {
                        // Needs a public parameterless constructor, and the first matching type in
                        // GetTypes order is used.
                        object thisObj = frameworkAssembly.CreateInstance(ftypeThis.FullName, false);
                        if (thisObj is ISynergyFramework)
                        {
                            frameworkRV = (ISynergyFramework)thisObj;
                            break;
                        }
                    }
                }
            }

            return frameworkRV;
        }

        public bool ShutdownFramework()
        {
            bool bSuccess = false;

            // Only a framework that was already loaded is shut down; shutdown runs with null
            // arguments before the process is killed.
            if (framework != null)
            {
                framework.shutdown(null, null);
            }

            System.Diagnostics.Process.GetCurrentProcess().Kill();
            Application.Exit();

            return bSuccess;
        }
    }
}
