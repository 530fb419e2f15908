/*
 * The program's entry: a WPF Application whose life-cycle and error handlers come from MEF over
 * the program's own assembly and the application folder, where My Portfolio and every tool are
 * built. The framework object is handed to the bootstrap for the libraries that call back into the
 * program, and the first command-line argument that is no switch (such as -dev) is the file to
 * import once My Portfolio is open.
 */
using System;
using System.ComponentModel.Composition.Hosting;
using System.Linq;
using System.Windows;
using GaldaLor.Synergy.BootStrap;
using AssemblyUtil = com.galdalor.pelnevan.synergy.bootstrap.AssemblyUtil;

namespace GaldaLor.Synergy.Program
{
    public class App : Application
    {
        [STAThread]
        public static void Main(string[] args)
        {
            App app = new App();
            // The folder's catalogue reads only *.dll: the program's own handlers come from its assembly.
            CompositionContainer container = new CompositionContainer(new AggregateCatalog(new AssemblyCatalog(typeof(App).Assembly), new DirectoryCatalog(AssemblyUtil.Instance.GetApplicationDirectory())));
            FrameworkUtil.Instance.Framework = new SynergyFramework();

            app.DispatcherUnhandledException += container.GetExportedValue<IHandleApplicationErrors>().ProcessUnhandledException;
            IHandleApplicationEvents events = container.GetExportedValue<IHandleApplicationEvents>();
            events.BindEvents(app);
            events.FileName = args.FirstOrDefault(arg => !arg.StartsWith("-"));
            app.Run();
        }
    }
}
