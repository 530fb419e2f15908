/*
 * Keeps projects exported from My Portfolio (.spz) opening in this program for the current user:
 * the extension names the ProgID, whose open command starts this executable with the file, which
 * the program then imports.
 */
using System;
using System.Reflection;
using System.Security;
using Microsoft.Win32;

namespace GaldaLor.Synergy.Program
{
    public static class RegistryUtil
    {
        private const string ProjectExtension = ".spz";
        private const string ProjectProgId = "GaldaLor.Synergy.Project";

        /// <summary>
        /// Writes the association when it is missing or names another executable; a registry that
        /// refuses the write leaves it as it was.
        /// </summary>
        public static void CheckAndSetFileAssociations()
        {
            string openCommand = string.Format("\"{0}\" \"%1\"", Assembly.GetEntryAssembly().Location);
            try
            {
                using (RegistryKey classes = Registry.CurrentUser.CreateSubKey(@"Software\Classes"))
                using (RegistryKey command = classes.CreateSubKey(ProjectProgId + @"\shell\open\command"))
                using (RegistryKey extension = classes.CreateSubKey(ProjectExtension))
                {
                    if (!string.Equals(command.GetValue("") as string, openCommand, StringComparison.OrdinalIgnoreCase)
                        || !ProjectProgId.Equals(extension.GetValue("")))
                    {
                        command.SetValue("", openCommand);
                        extension.SetValue("", ProjectProgId);
                    }
                }
            }
            catch (UnauthorizedAccessException)
            {
            }
            catch (SecurityException)
            {
            }
        }
    }
}
