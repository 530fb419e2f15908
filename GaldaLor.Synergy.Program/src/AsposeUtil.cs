/*
 * Starts the Aspose components that the tools' reports use: their assemblies in the application
 * folder are loaded at launch, so that the first report does not wait for them.
 */
using System.IO;
using System.Reflection;
using com.galdalor.pelnevan.synergy.bootstrap;

namespace GaldaLor.Synergy.Program
{
    public class AsposeUtil
    {
        private static readonly AsposeUtil instance = new AsposeUtil();

        public static AsposeUtil Instance
        {
            get { return instance; }
        }

        private AsposeUtil()
        {
        }

        public void Initialize()
        {
            foreach (string fileName in Directory.GetFiles(AssemblyUtil.Instance.GetApplicationDirectory(), "Aspose*.dll"))
            {
                Assembly.LoadFrom(fileName);
            }
        }
    }
}
