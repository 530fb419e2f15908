/*
 * The plug-in's message box: every message carries the application name as its title.
 */
using System.Windows.Forms;
using GaldaLor.eSOW.Library;

namespace GaldaLor.eSOW
{
    public static class eSOWMessageBox
    {
        public static DialogResult Show(string text, MessageBoxButtons buttons, MessageBoxIcon icon)
        {
            return MessageBox.Show(text, Common.ProjectNameWithoutVersion, buttons, icon);
        }
    }
}
