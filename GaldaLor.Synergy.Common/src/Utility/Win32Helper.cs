/*
 * Windows shell helpers: the "Open with" dialog for a file that no program is associated with.
 */
using System.Diagnostics;

namespace GaldaLor.Synergy.Common.Utility
{
    public static class Win32Helper
    {
        public static void ShowOpenWithDialog(string fileName)
        {
            Process.Start("rundll32.exe", string.Format("shell32.dll,OpenAs_RunDLL {0}", fileName));
        }
    }
}
