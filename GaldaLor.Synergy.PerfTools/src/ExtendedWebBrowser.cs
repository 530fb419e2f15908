/*
 * The browser of the sizing forms: the Windows Forms WebBrowser, made by the form that shows it
 * (GenericSizingMainForm passes itself). The forms handle its own events (DocumentCompleted,
 * Navigating, NewWindow, ProgressChanged) and recognise it by its type name in NewWindow.
 */
using System.Windows.Forms;

namespace GaldaLor.Synergy.PerfTools
{
    public class ExtendedWebBrowser : WebBrowser
    {
        public ExtendedWebBrowser(Control owner)
        {
        }
    }
}
