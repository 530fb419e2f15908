/*
 * The program's life-cycle handler: the application start-up code binds it to the WPF
 * Application and gives it the file named on the command line.
 */
using System.Windows;

namespace GaldaLor.Synergy.BootStrap
{
    public interface IHandleApplicationEvents
    {
        void BindEvents(Application application);
        string FileName { set; }
    }
}
