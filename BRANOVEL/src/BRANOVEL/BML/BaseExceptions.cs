/*
 * Records exceptions in two places: an XML data set file under the user's application-data folder,
 * and a daily text file that is followed by a modal error dialog. LogException appends a
 * timestamped row to the XML file, creating the folder, the file and a root element first when
 * they are missing. If that XML write fails, the failure goes to WriteExceptionLog, which appends
 * a text block and then shows ExceptionDialog. Both file paths come from PathManager, which
 * reports its own failures through WriteExceptionLog.
 */
using System;
using System.Windows.Forms;
using System.IO;
using System.Xml;
using System.Data;

namespace BRANOVEL.BML
{
    public class BaseExceptions
    {

        public static Exception UnHandledException = null;
     
        /// <summary>
        /// Resolved once, when the type is first used; passing true puts the path under the
        /// application-data folder and creates its folder.
        /// </summary>
        public static string exceptionFilePath = PathManager.getfilePath("syncexceptionfilePath", true);

        /// <summary>
        /// Shared scratch document: Log replaces it on each call and WriteRootElement reads it, so
        /// WriteRootElement only has an effect after Log has created it.
        /// </summary>
        private static XmlDocument XmlDoc;
        //Static object created to synchronize write operations
        private static Object objLock = new Object();


        /// <summary>
        /// UpdateExceptionLog
        /// </summary>
        /// <param name="ex"></param>
        public static void LogException(Exception ex)
        {
            Log(ex);
        }

       

        /// <summary>
        /// Write Root Element
        /// </summary>
        private static void WriteRootElement()
        {
            // Adds a root element only while the document is empty; on a freshly created document
            // it adds one, and a second call on the same document does nothing.
            if (XmlDoc != null)
                if (XmlDoc.InnerXml.Length == 0)
                {
                    XmlElement rootElem = XmlDoc.CreateElement("root");
                    XmlDoc.AppendChild(rootElem);
                }
        }
        /// <summary>
        /// Log to xml
        /// </summary>
        /// <param name="exception"></param>
        private static void Log(Exception exception)
        {
            FileStream fs;
            try
            {
                lock (objLock)
                {
                XmlDoc = new XmlDocument();
                // On first use it creates the folder (everything before the last '/'), creates an
                // empty file and saves a bare root element into it, so the data set read below has
                // XML to parse.
                if (!System.IO.File.Exists(BaseExceptions.exceptionFilePath))
                {
                    fs = null;
                    // Errors creating the folder or file are swallowed here; if the file still
                    // cannot be written, the Save below throws and the outer catch reports it.
                    try
                    {
                        string folderName=exceptionFilePath.Substring(0, exceptionFilePath.LastIndexOf("/"));
                        if (!Directory.Exists(folderName))
                            Directory.CreateDirectory(folderName);
                        fs = File.Create(exceptionFilePath);

                    }
                    catch{}
                    finally
                    {
                        if (fs != null)
                        {
                            fs.Close();
                            fs.Dispose();
                            fs = null;
                        }
                    }
                    WriteRootElement();
                    XmlDoc.Save(exceptionFilePath);
                }

                // The file creation above and the read-append-write step below are serialized
                // by the same lock.
                lock (objLock)
                {
                    DataSet ds = new DataSet();
                    DataTable dt = new DataTable("LogException");
                    turnOffReadOnlyFileAttribute(BaseExceptions.exceptionFilePath);
                    try
                    {
                        // If the file cannot be read as a data set, it is overwritten with a bare
                        // root element and the table is rebuilt below, so the earlier entries are
                        // gone.
                        ds.ReadXml(exceptionFilePath);
                    }
                    catch (Exception)
                    {
                        WriteRootElement();
                        XmlDoc.Save(exceptionFilePath);
                    }
                    // A file holding only the root element yields no tables, so the LogException
                    // table is built with TimeLogged and Message columns; otherwise the first
                    // table read back is reused.
                    if ((ds.Tables.Count == 0))
                    {
                        ds.Tables.Add(dt);
                        DataColumn col = new DataColumn("TimeLogged");
                        dt.Columns.Add(col);
                        col = new DataColumn("Message");
                        dt.Columns.Add(col);

                    }
                    else
                    {
                        dt = ds.Tables[0];
                    }

                    DataRow tempRow = dt.NewRow();
                    tempRow["TimeLogged"] = DateTime.Now.ToString();
                    tempRow["Message"] = exception.ToString();
                    dt.Rows.Add(tempRow);


                    // The whole data set, with its inline schema, replaces the file contents each
                    // time.
                    ds.WriteXml(BaseExceptions.exceptionFilePath, XmlWriteMode.WriteSchema);
                }
                }
            }
            catch (Exception ex)
            {

                // Any failure in XML logging falls back to the text log, which also shows the
                // dialog.
                WriteExceptionLog(ex);

            }
        }

        private static void turnOffReadOnlyFileAttribute(string filePath)
        {
            try
            {
                if (File.Exists(filePath))
                {
                    FileInfo f = new FileInfo(filePath);
                    // Setting the attributes to 0 clears every attribute on the file, not only
                    // read-only.
                    if (f.IsReadOnly)
                        f.Attributes = 0;
                }
            }
            catch (Exception ex)
            {

                WriteExceptionLog(ex);

            }
        }
        /// <summary>
        /// Display Error Message
        /// </summary>
        /// <param name="UserMessage"></param>
        /// <param name="msgButtons"></param>
        /// <param name="icon"></param>
        private void DisplayMessage(string UserMessage, MessageBoxButtons msgButtons, MessageBoxIcon icon)
        {
            MessageBox.Show(UserMessage);
        }

        /// <summary>
        /// GetExceptionLog
        /// </summary>
        private static string GetExceptionLogPath
        {
            get
            {
                // The folder and file name are joined without a separator, so the configured
                // folder value must end with one.
                string folderName = PathManager.getfilePath("exceptionfolderPath", true);
                string fileName = PathManager.getTagValue("exceptionfileName");
                if (!System.IO.Directory.Exists(folderName))
                    System.IO.Directory.CreateDirectory(folderName);

                // The short date has '/' replaced by '-' so it can sit in a file name; each day
                // gets its own file, and entries from the same day append to it.
                return folderName + fileName + DateTime.Now.ToShortDateString().Replace("/", "-") + ".txt";
            }
        }

        public static void WriteExceptionLog(Exception ex)
        {
            
            // Only an exception whose exact type is NullReferenceException, not a subclass, is
            // logged without the dialog.
            if (ex.GetType() == Type.GetType("System.NullReferenceException"))
            {
                WriteExceptionLog(ex, false);
                return;
            }

            // OpenOrCreate plus a seek to the end appends to the day's file instead of overwriting
            // it.
            FileStream fs = new FileStream(GetExceptionLogPath, FileMode.OpenOrCreate);
            StreamWriter sw = new StreamWriter(fs);
            sw.BaseStream.Seek(0, SeekOrigin.End);
            sw.WriteLine("******************START********************");
            sw.WriteLine("Date: " + DateTime.Now);
            sw.WriteLine(ex.Message);
            sw.WriteLine("STACK-TRACE");
            sw.WriteLine(ex.StackTrace);
            sw.WriteLine("INNER EXCEPTION");
            Exception exc = null;
            // The loop starts at ex itself, so the outer message and trace are written again,
            // followed by each inner exception in turn.
            for (exc = ex; exc != null; exc = exc.InnerException)
            {
                sw.WriteLine(exc.Message);
                sw.WriteLine("STACK-TRACE");
                sw.WriteLine(exc.StackTrace);
            }


            sw.WriteLine("*****************END******************");
            sw.Close();
            fs.Close();



            // ThrowSESException runs before ShowDialog so the dialog has its text and mail
            // address; ShowDialog blocks the calling thread until the user closes the window.
            ExceptionDialog errorDialog = new ExceptionDialog();
            errorDialog.ThrowSESException(ex);
            errorDialog.ShowDialog();
            errorDialog.Close();
            errorDialog.Dispose();
        }

        /// <summary>
        /// Writes the same text block as the public overload; the dialog is shown only when
        /// showDialogBox is true, and the only caller shown passes false.
        /// </summary>
        private static void WriteExceptionLog(Exception ex, bool showDialogBox)
        {

            FileStream fs = new FileStream(GetExceptionLogPath, FileMode.OpenOrCreate);
            StreamWriter sw = new StreamWriter(fs);
            sw.BaseStream.Seek(0, SeekOrigin.End);
            sw.WriteLine("******************START********************");
            sw.WriteLine("Date: " + DateTime.Now);
            sw.WriteLine(ex.Message);
            sw.WriteLine("STACK-TRACE");
            sw.WriteLine(ex.StackTrace);
            sw.WriteLine("INNER EXCEPTION");
            for (Exception exc = ex; exc != null; exc = exc.InnerException)
            {
                sw.WriteLine(exc.Message);
                sw.WriteLine("STACK-TRACE");
                sw.WriteLine(exc.StackTrace);
            }

            sw.WriteLine("*****************END******************");
            sw.Close();
            fs.Close();

            if (showDialogBox)
            {
                ExceptionDialog errorDialog = new ExceptionDialog();
                errorDialog.ThrowSESException(ex);
                errorDialog.ShowDialog();
                errorDialog.Close();
                errorDialog.Dispose();


            }
        }

    }
}
