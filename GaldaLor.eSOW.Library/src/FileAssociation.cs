/*
 * Registers a file extension with the shell: the extension's key names a file type, whose keys
 * hold its description, icon and the commands of its context menu (HKEY_CLASSES_ROOT).
 */
using System.Collections.Generic;
using Microsoft.Win32;

namespace GaldaLor.eSOW.Library
{
    public class FileAssociation
    {
        private static readonly Dictionary<string, string> commands = new Dictionary<string, string>();

        /// <summary>Extension without the dot, for example "csw".</summary>
        public static string Extension { get; set; }
        public static string ContentType { get; set; }
        /// <summary>Description of the file type shown by the shell.</summary>
        public static string FullName { get; set; }
        /// <summary>Name of the file type's key.</summary>
        public static string ProperName { get; set; }
        public static string IconPath { get; set; }

        /// <summary>Adds a context menu command (verb) running commandLine.</summary>
        public static void AddCommand(string verb, string commandLine)
        {
            commands[verb] = commandLine;
        }

        /// <summary>Writes the extension, the file type, its icon and its commands.</summary>
        public static void Create()
        {
            using (RegistryKey ext = Registry.ClassesRoot.CreateSubKey("." + Extension))
            {
                ext.SetValue("", ProperName);
                ext.SetValue("Content Type", ContentType);
            }
            using (RegistryKey type = Registry.ClassesRoot.CreateSubKey(ProperName))
            {
                type.SetValue("", FullName);
                using (RegistryKey icon = type.CreateSubKey("DefaultIcon"))
                {
                    icon.SetValue("", IconPath);
                }
                foreach (KeyValuePair<string, string> command in commands)
                {
                    using (RegistryKey key = type.CreateSubKey(@"shell\" + command.Key + @"\command"))
                    {
                        key.SetValue("", command.Value);
                    }
                }
            }
        }
    }
}
