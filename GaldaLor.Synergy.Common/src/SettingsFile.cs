/*
 * A settings file of sections and keys, kept as XML in the user's Synergy data folder
 * (<AppData>\GaldaLor\Synergy\data). A file left by an older version in the application folder
 * (OldDataDirectory) is moved there on first use. Values are strings; every change is written to
 * the file at once, and a null value removes its key.
 */
using System;
using System.IO;
using System.Linq;
using System.Xml.Linq;
using com.galdalor.pelnevan.synergy.bootstrap;

namespace GaldaLor.Synergy.Common
{
    /// <summary>
    /// Keeps the whole file as one XDocument loaded by the constructor. Its root holds Section
    /// elements named by a Name attribute, and each Section holds Setting elements with a Key
    /// attribute and the value as text. Reads and writes go through fileLock, and SetValue saves
    /// the whole document after each change. The typed getters and setters convert through strings.
    /// </summary>
    public class SettingsFile
    {
        /// <summary>
        /// Guards both the document and the file write. Save takes it again inside SetValue, which
        /// works because C# locks are re-entrant on the same thread.
        /// </summary>
        private readonly object fileLock = new object();
        private readonly string fileName;
        private readonly XDocument document;

        /// <summary>
        /// Loads the named file; with createIfMissing a missing file is written at once.
        /// </summary>
        protected SettingsFile(string fileName, bool createIfMissing)
        {
            DataDirectory = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "GaldaLor", "Synergy", "data");
            OldDataDirectory = AssemblyUtil.Instance.GetApplicationDirectory();
            Directory.CreateDirectory(DataDirectory);

            this.fileName = Path.Combine(DataDirectory, fileName);
            string oldFileName = Path.Combine(OldDataDirectory, fileName);
            // The old file is moved only when the new folder has none, so a file already in the
            // new folder wins and the old one stays put.
            if (!File.Exists(this.fileName) && File.Exists(oldFileName))
            {
                File.Move(oldFileName, this.fileName);
            }

            if (File.Exists(this.fileName))
            {
                document = XDocument.Load(this.fileName);
            }
            else
            {
                // With no file, an empty Settings root is used, and without createIfMissing
                // nothing is written until the first SetValue or Save.
                document = new XDocument(new XElement("Settings"));
                if (createIfMissing)
                {
                    Save();
                }
            }
        }

        public string DataDirectory { get; private set; }

        public string OldDataDirectory { get; private set; }

        public string GetValue(string section, string key, string defaultValue)
        {
            lock (fileLock)
            {
                XElement setting = FindSetting(section, key);
                return setting != null ? setting.Value : defaultValue;
            }
        }

        public bool SetValue(string section, string key, string value)
        {
            lock (fileLock)
            {
                // The old setting is removed and a new one appended, so updating a key moves it to
                // the end of its section. A null value leaves the section element in place, even
                // when it is now empty.
                XElement setting = FindSetting(section, key);
                if (setting != null)
                {
                    setting.Remove();
                }
                if (value != null)
                {
                    XElement sectionElement = document.Root.Elements("Section").FirstOrDefault(s => (string)s.Attribute("Name") == section);
                    if (sectionElement == null)
                    {
                        sectionElement = new XElement("Section", new XAttribute("Name", section));
                        document.Root.Add(sectionElement);
                    }
                    sectionElement.Add(new XElement("Setting", new XAttribute("Key", key), value));
                }
                Save();
                return value != null;
            }
        }

        public int GetIntValue(string section, string key, int defaultValue)
        {
            int value;
            // A missing key gives null, which TryParse rejects, so a missing or unparsable value
            // yields the default: "12" gives 12, while "abc" gives defaultValue.
            return int.TryParse(GetValue(section, key, null), out value) ? value : defaultValue;
        }

        public bool GetBooleanValue(string section, string key, bool defaultValue)
        {
            bool value;
            return bool.TryParse(GetValue(section, key, null), out value) ? value : defaultValue;
        }

        public bool SetIntValue(string section, string key, int value)
        {
            return SetValue(section, key, value.ToString());
        }

        public bool SetBooleanValue(string section, string key, bool value)
        {
            return SetValue(section, key, value.ToString());
        }

        public void Save()
        {
            lock (fileLock)
            {
                document.Save(fileName);
            }
        }

        private XElement FindSetting(string section, string key)
        {
            // Sections sharing a Name are all searched in document order, and the first matching
            // Setting wins.
            return document.Root.Elements("Section")
                .Where(s => (string)s.Attribute("Name") == section)
                .Elements("Setting")
                .FirstOrDefault(s => (string)s.Attribute("Key") == key);
        }
    }
}
