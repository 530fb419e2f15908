/*
 * The program's handler for exceptions that reach the WPF dispatcher unhandled.
 */
using System.Windows.Threading;

namespace GaldaLor.Synergy.BootStrap
{
    public interface IHandleApplicationErrors
    {
        void ProcessUnhandledException(object sender, DispatcherUnhandledExceptionEventArgs e);
    }
}
