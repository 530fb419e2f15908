/*
 * Shows a Windows Forms tool (a form or a control) as the WPF view the program expects from
 * IPlugin.CreateView. A form is made a borderless child so that it can sit inside the host.
 */
using System.Windows.Controls;
using System.Windows.Forms.Integration;
using WinForms = System.Windows.Forms;

namespace GaldaLor.Synergy.Plugin
{
    public class LegacyPluginView : UserControl
    {
        public LegacyPluginView(WinForms.Control control)
        {
            WinForms.Form form = control as WinForms.Form;
            if (form != null)
            {
                form.TopLevel = false;
                form.FormBorderStyle = WinForms.FormBorderStyle.None;
            }
            control.Dock = WinForms.DockStyle.Fill;
            Content = new WindowsFormsHost { Child = control };
            control.Visible = true;
        }
    }
}
