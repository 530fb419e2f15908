/*
 * Windows shell helpers: ShowOpenWithDialog opens the shell's "Open with" dialog for a file, so the
 * user can pick a program for a file type that has none.
 */
using System.Diagnostics;

namespace GaldaLor.Synergy.Common.Utility
{
    public static class Win32Helper
    {
        public static void ShowOpenWithDialog(string path)
        {
            Process.Start("rundll32.exe", "shell32.dll,OpenAs_RunDLL " + path);
        }
    }
}
