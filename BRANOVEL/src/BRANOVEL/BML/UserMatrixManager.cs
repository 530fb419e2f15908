/*
 * Appends one "data" entry per call to an XML usage log, whose path comes from PathManager. When
 * loading the log throws FileNotFoundException, the file is created with an empty UserMatrix root
 * and loaded again. The action code picks the Action attribute, and the action also decides
 * whether the name goes into Sectional or Link. The whole document is then saved back. Any other
 * exception inside the try goes to BaseExceptions.WriteExceptionLog, and the method returns
 * normally.
 */
using System;
using System.Text;
using System.Xml;
using BRANOVEL.BML;
using System.IO;

public enum ReleaseStatus
{
    Old = 0,
    Current = 1
}

namespace BRANOVEL.BML
{
    public class UserMatrixManager
    {
        public void setUserStatistics(String Action, string sectionalName, string UserName = "", string UserType = "", string ReleaseStatus = "")
        {
            // Resolved outside the try, so an exception here reaches the caller instead of the
            // error log.
            string UserMatrixfilePath = PathManager.getfilePath("usermatrixfilePath", true);
            try
            {
                XmlDocument itfile = new XmlDocument();
                // Setting XmlResolver to null keeps Load from fetching external resources such as
                // DTDs.
                itfile.XmlResolver = null;
                XmlNode root;

                try
                {
                    itfile.Load(UserMatrixfilePath);
                    root = itfile.DocumentElement;
                }
                catch (FileNotFoundException)
                {
                    XmlTextWriter tx_wr = new XmlTextWriter(UserMatrixfilePath, UnicodeEncoding.UTF8);
                    tx_wr.Formatting = Formatting.Indented;
                    tx_wr.WriteProcessingInstruction("xml", "version='1.0' encoding='UTF-8'");
                    tx_wr.WriteStartElement("UserMatrix");
                    // Close ends the still-open UserMatrix element, so the new file holds an empty
                    // root that can be loaded at once.
                    tx_wr.Close();

                    itfile.Load(UserMatrixfilePath);
                    root = itfile.DocumentElement;
                }
                XmlElement elem = itfile.CreateElement("data");
                root.AppendChild(elem);

                // Any other Action value leaves the entry without an Action attribute, but it is
                // still saved.
                switch (Action)
                {
                    case "IsPlugin":
                        elem.SetAttribute("Action", "Plugin");
                        break;
                    case "IsView":
                        elem.SetAttribute("Action", "View");
                        break;
                    case "IsPrint":
                        elem.SetAttribute("Action", "Print");
                        break;
                    case "IsBrowse":
                        elem.SetAttribute("Action", "Browse");
                        break;
                }
                elem.SetAttribute("UserType", UserType);
                elem.SetAttribute("Name", UserName);
                // ToString uses the current culture's format, so entries written under different
                // settings may differ in layout.
                elem.SetAttribute("Date", DateTime.UtcNow.ToString());
                elem.SetAttribute("ReleaseStatus", ReleaseStatus);
                // For example, Action "IsBrowse" with name "X" gives Sectional="" and Link="X";
                // all other actions store the name the other way round.
                if (Action == "IsBrowse")
                {
                    elem.SetAttribute("Sectional", "");
                    elem.SetAttribute("Link", sectionalName);
                }
                else
                {
                    elem.SetAttribute("Sectional", sectionalName);
                    elem.SetAttribute("Link", "");
                }
                itfile.Save(UserMatrixfilePath);

            }
            catch(Exception ex)
            {
                BaseExceptions.WriteExceptionLog(ex);
            }
        }
    }
}
