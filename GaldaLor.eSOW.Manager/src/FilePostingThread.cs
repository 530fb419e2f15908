/*
 * Uploads a portfolio stream or a report string to the admin page on a background thread, and
 * retries uploads that failed earlier. The constructor used sets mode (1 for a stream, 2 for a
 * string, 3 for no data), and InitiateThread starts run, which dispatches on mode. Each path first
 * probes the server with ConnectingToServer and then sends the content through PostData, which
 * counts only a response body of exactly "1" as success. When an upload fails, its content is
 * encrypted and written to a hidden PendingFiles folder under the local path. Mode 3 decrypts and
 * posts each file there and deletes a file only after it posts. All instances share one static
 * AdminURL, which every constructor resets.
 */
using System;
using System.Linq;
using System.Text;
using System.IO;
using System.Net;
using System.Threading;
using GaldaLor.eSOW.Library;
using GaldaLor.eSOW.Entity;


namespace GaldaLor.eSOW.Manager
{
    public class FilePostingThread
    {
        #region fields

        /// <summary>
        /// Portfolio content for mode 1. PostPortfolioFile reads it to its end, and AddFileToQueue
        /// reads it again if the post fails.
        /// </summary>
        private Stream _fileData;

        public Stream FileData
        {
            get { return _fileData; }
            set { _fileData = value; }
        }

        private string _fileName;

        public string FileName
        {
            get { return _fileName; }
            set { _fileName = value; }
        }

        /// <summary>
        /// Report content for mode 2; it is also the text queued when that post fails.
        /// </summary>
        private string _fileDataInString;

        public string FileDataInString
        {
            get { return _fileDataInString; }
            set { _fileDataInString = value; }
        }

        /// <summary>
        /// Only the constructors set this, so run only ever sees 1, 2 or 3.
        /// </summary>
        int mode;// 1 for Portfolio,2 for Reports, 3 for from start

        Library.Common oCommon;
        #endregion

        #region constructor

        public FilePostingThread(Stream data, string name)
        {
            // AdminURL is static, so each new instance overwrites the URL for every instance,
            // including threads already running.
            AdminURL = Common.GetSESConfigData("um_admin_url") + "Default.aspx";

            FileData = data;
            FileName = name;
            mode = 1;
            oCommon = new Common();
        }

        public FilePostingThread(string data, string name)
        {
            AdminURL = Common.GetSESConfigData("um_admin_url") + "Default.aspx";

            FileDataInString = data;
            FileName = name;
            mode = 2;
            oCommon = new Common();
        }

        public FilePostingThread()
        {
            AdminURL = Common.GetSESConfigData("um_admin_url") + "Default.aspx";

            mode = 3;
            oCommon = new Common();
        }

        #endregion

        #region methods

        /// <summary>
        /// This will start a new thread and post the data
        /// </summary>
        public void InitiateThread()
        {
            try
            {
                // run matches ParameterizedThreadStart, but Start is called without an argument,
                // so obj is null. The caller returns at once, and a failure to start the thread is
                // swallowed.
                Thread oThread = new Thread(run);
                oThread.Start();
            }
            catch (Exception ex) { }
        }

        /// <summary>
        /// This is entry point of a new thread whose main objective is to post the data
        /// to the server
        /// </summary>
        /// <param name="obj"></param>
        private void run(object obj)
        {
            try
            {
                switch (mode)
                {
                    case (1):
                        // Any exception escaping the three post methods is caught below, so it
                        // never ends the process from this thread.
                        PostPortfolioFile();
                        break;
                    case (2):
                        PostReportFile();
                        break;
                    case (3):
                        PostFileOnStart();
                        break;
                }
            }
            catch (Exception ex) { oCommon.WriteExceptionLog(ex, false); }
        }

        /// <summary>
        /// This will be called on starting the application to check if any files are 
        /// in queue to post, it will check the directory LcoalPath/PendingFiles for 
        /// all the files and try to post them.If the file is posted successfully it will
        /// delete the file from the queue
        /// </summary>
        private void PostFileOnStart()
        {
            try
            {
                // When the server cannot be reached, the queued files stay in place for the next
                // start.
                if (ConnectingToServer())
                {
                    string dirPath = GetDirectoryPath();
                    // The folder is created here so that Directory.GetFiles does not throw on the
                    // first run.
                    if (!CheckIfDirectoryExists(dirPath))
                    {
                        CreateDirectory(dirPath);
                    }

                    string[] files = Directory.GetFiles(dirPath);

                    if (files != null && files.Length > 0)
                    {
                        foreach (string _fileName in files)
                        {
                            bool postd = false;

                            using (StreamReader oStream = new StreamReader(_fileName))
                            {
                                // Queued files hold encrypted text as AddFileToQueue writes it.
                                // The full path, without the stamp after the last dot of its file
                                // name, is passed as the name, and PostData keeps only the part
                                // after the last backslash.
                                string decryptedText = oStream.ReadToEnd();
                                decryptedText = EncryptDecrypt.Decrypt(decryptedText);
                                int stampDot = _fileName.LastIndexOf('.');
                                postd = PostData(decryptedText, stampDot > _fileName.LastIndexOf('\\') ? _fileName.Substring(0, stampDot) : _fileName);
                            }
                            // A file that fails stays in the folder and is logged, so it is
                            // retried at the next start, and the loop goes on to the remaining
                            // files.
                            if (postd)
                            {
                                File.Delete(_fileName);
                            }
                            else
                            {
                                oCommon.WriteExceptionLog(new Exception("Unable to post " + _fileName), false);
                            }
                        }
                    }

                }
            }
            catch (OutOfMemoryException ex)
            {
                // IO and argument errors are rethrown, wrapped with a short message, and run
                // catches them. ArgumentNullException is caught before ArgumentException because
                // it derives from it, and DirectoryNotFoundException and PathTooLongException come
                // before their base IOException. An ObjectDisposedException is ignored.
                throw new Exception("Running low on memory.", ex);
            }
            catch (ObjectDisposedException)
            {
            }
            catch (UnauthorizedAccessException ex)
            {
                throw new Exception("No permission to access file/directory.", ex);
            }
            catch (PathTooLongException ex)
            {
                throw new Exception("File/Directory path is too long.", ex);
            }
            catch (ArgumentNullException ex)
            {
                throw new Exception("File/Directory not found.", ex);
            }
            catch (ArgumentException ex)
            {
                throw new Exception("Invalid file/directory path.", ex);
            }
            catch (DirectoryNotFoundException ex)
            {
                throw new Exception("Specified directory not found.", ex);
            }
            catch (IOException ex)
            {
                throw new Exception("Unable to open file/directory.", ex);
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Posts the Portfolio File
        /// </summary>
        private void PostPortfolioFile()
        {
            // status stays false unless PostData succeeds, so the finally block queues the file
            // when the server is down, when the post fails, or when an exception is thrown.
            bool status = false;
            try
            {
                if (ConnectingToServer())
                {
                    // The reader is never closed, so FileData stays open for AddFileToQueue to
                    // read again.
                    StreamReader oStream = new StreamReader(FileData);
                    status = PostData(oStream.ReadToEnd(), FileName);
                }
            }
            catch (Exception ex)
            {
                oCommon.WriteExceptionLog(ex, false);
            }
            finally
            {
                if (!status)
                {
                    // The first read left the stream at its end. Rewinding lets AddFileToQueue
                    // copy the whole content, while a stream that cannot seek is passed on as it
                    // is. A null stream makes AddFileToQueue's reader throw, and that error is
                    // logged there.
                    if (_fileData != null && _fileData.CanSeek)
                    {
                        _fileData.Seek(0, SeekOrigin.Begin);
                    }
                    AddFileToQueue(_fileData, _fileName);
                }
            }
        }

        /// <summary>
        /// Posts the Report File
        /// </summary>
        private void PostReportFile()
        {
            bool status = false;
            try
            {
                if (ConnectingToServer())
                {
                    status = PostData(FileDataInString, FileName);
                }
            }
            catch (Exception ex)
            {
                oCommon.WriteExceptionLog(ex, false);
            }
            finally
            {
                if (!status)
                {
                    // AddFileToQueue takes a stream, so the string is wrapped in one; the using
                    // block disposes it after the queue file is written.
                    using (Stream stream = new MemoryStream(System.Text.Encoding.UTF8.GetBytes(FileDataInString)))
                    {
                        AddFileToQueue(stream, _fileName);
                    }
                }
            }
        }

        /// <summary>
        /// This function will check if the client can establish a connection
        /// to the server or not.
        /// </summary>
        /// <returns>true if connection established else false</returns>
        public bool ConnectingToServer()
        {
            // Connectivity check that the three post methods run before sending anything.
            bool connectionStatus = false;
            try
            {
                // Create a new 'HttpWebRequest' Object to the specified URL. 
                HttpWebRequest myHttpWebRequest = (HttpWebRequest)WebRequest.Create(new Uri(AdminURL));

                //10 seconds
                myHttpWebRequest.Timeout = 10000;

                // The inner catch turns any failed response into false, including a timeout, a
                // name lookup error, or an HTTP error status, which GetResponse raises as
                // WebException. Convert.ToBoolean makes any nonzero length true, including -1 when
                // the server sends no length. For example, a length of 0 gives false and a length
                // of 512 gives true.
                try
                {
                    // Assign the response object of 'HttpWebRequest' to a 'HttpWebResponse' variable.
                    // Closed at once: an open response holds one of the two connections a host is allowed.
                    using (WebResponse response = myHttpWebRequest.GetResponse())
                    {
                        connectionStatus = Convert.ToBoolean(response.ContentLength);
                    }
                    myHttpWebRequest.Abort();
                }
                catch (Exception ex)
                {
                    connectionStatus = false;
                }

                myHttpWebRequest = null;
            }
            catch (Exception ex)
            {
                // The outer catch covers building the request, such as a malformed AdminURL that
                // makes new Uri throw; the error is logged and false is returned.
                oCommon.WriteExceptionLog(ex, false);
            }
            return connectionStatus;
        }

        /// <summary>
        /// Posts the data to the server
        /// </summary>
        /// <param name="strPostData"></param>
        /// <returns>true for success, false for failure</returns>
        private bool PostData(string strPostData, string _fileName)
        {
            bool status = false;
            try
            {
                // In this format "yyyy" is the year, "mm" minutes, "MM" the month, "dd" the day
                // and "ss" seconds. The value goes in the timestamp query parameter next to the
                // file name and the client IP.
                string timeStamp = DateTime.Now.ToString("yyyymmMMddss");
                MiscInfo.IP oIP = new MiscInfo.IP();
                string ip = oIP.IPAddress;

                // Only the last backslash-separated segment is sent: "C:\Data\plan.xml" becomes
                // "plan.xml", and a name without backslashes is sent whole.
                string[] fileNameParts = _fileName.Split('\\');

                HttpWebRequest objWebRequest;

                objWebRequest = WebRequest.Create(AdminURL + "?timestamp=" + timeStamp + "&fileName=" + Uri.EscapeDataString(fileNameParts[fileNameParts.Length - 1]) + "&ipAddress=" + ip) as HttpWebRequest;
                objWebRequest.Method = "POST";
                objWebRequest.ContentType = "text/xml";
                objWebRequest.CookieContainer = new CookieContainer();

                // Closing the writer closes the request stream, which completes the body before
                // GetResponse is called.
                StreamWriter myWriter = new StreamWriter(objWebRequest.GetRequestStream());
                myWriter.Write(strPostData);
                myWriter.Close();
                string str;
                using (HttpWebResponse response = (HttpWebResponse)objWebRequest.GetResponse())
                {
                    CookieCollection cookies = response.Cookies;
                    Stream dataStream = response.GetResponseStream();
                    using (StreamReader sr = new StreamReader(dataStream, Encoding.UTF8))
                    {
                        str = sr.ReadToEnd();
                    }
                }
                // The server reports success with a body of exactly "1". Any other body is logged
                // as an exception message, and the method returns false.
                if (str == "1")
                {
                    status = true;
                }
                else
                {
                    status = false;
                    oCommon.WriteExceptionLog(new Exception(str), false);
                }
            }
            catch (Exception ex)
            {
                status = false;
                oCommon.WriteExceptionLog(ex, false);
            }
            return status;
        }

        /// <summary>
        /// If a file can't be posted to the server, it will call this function. This function will
        /// add the file to a queue, i.e. it will be stored on the local machine at "LocalPath/PendingFiles"
        /// path and everytime the application will start it will check in this path for any file whose
        /// posting is pending
        /// </summary>
        /// <param name="_fileData"></param>
        /// <param name="_fileName"></param>
        private void AddFileToQueue(Stream _fileData, string _fileName)
        {
            try
            {
                // Reads from the stream's current position, which is why callers rewind first.
                StreamReader oStream = new StreamReader(_fileData);
                // UTC file-time ticks keep queue names apart for uploads that share a base name.
                string tStamp = DateTime.Now.ToFileTimeUtc().ToString();
                string dirPath = GetDirectoryPath();
                if (!CheckIfDirectoryExists(dirPath))
                {
                    CreateDirectory(dirPath);
                }

                // Example: "C:\Out\Plan.v2.xml" becomes "Plan.v2.xml", so the queued file is
                // PendingFiles\Plan.v2.xml followed by a dot and the tStamp digits.
                string[] nameParts = _fileName.Split('\\');
                string tempFileName = nameParts[nameParts.Length - 1];
                string finalFileName = dirPath + "\\" + tempFileName + "." + tStamp;
                // The content is encrypted, so PostFileOnStart must decrypt it before posting. If
                // this method fails, the error is only logged and the content is not queued.
                string xmlData = EncryptDecrypt.Encrypt(oStream.ReadToEnd());
                File.WriteAllText(finalFileName, xmlData);

            }
            catch (Exception ex)
            {
                oCommon.WriteExceptionLog(ex, false);
            }
        }

        /// <summary>
        /// Returns the directory path of the pending files queue under the local path
        /// </summary>
        /// <returns>Directory Path</returns>
        private string GetDirectoryPath()
        {
            // The queue writer and the start-up retry both use this path, so they always agree on
            // the folder.
            return Common.GetLocalPath + "PendingFiles";
        }

        /// <summary>
        /// Checks if Specifed Directory Exists or not
        /// </summary>
        /// <param name="_dirPath"></param>
        /// <returns>boolean true,false</returns>
        private bool CheckIfDirectoryExists(string _dirPath)
        {
            bool exists = false;
            // DirectoryInfo.Exists is false for a missing path, and also for a path that names a
            // file.
            DirectoryInfo _dirInfo = new DirectoryInfo(_dirPath);

            if (_dirInfo.Exists)
            {
                exists = true;
            }
            else
            {
                exists = false;
            }
            return exists;
        }

        /// <summary>
        /// Creates a directory at specified path
        /// </summary>
        /// <param name="_dirPath"></param>
        /// <returns></returns>
        private bool CreateDirectory(string _dirPath)
        {
            bool created = false;
            try
            {
                // Create does nothing when the folder already exists. Assigning Attributes
                // replaces all existing flags with Hidden alone. A failure is logged and returns
                // false, and callers ignore the result, so a later GetFiles or WriteAllText raises
                // its own error.
                DirectoryInfo _dirInfo = new DirectoryInfo(_dirPath);
                _dirInfo.Create();
                _dirInfo.Attributes = FileAttributes.Hidden;
                created = true;
            }
            catch (Exception ex)
            {
                oCommon.WriteExceptionLog(ex, false);
            }
            return created;
        }
        #endregion

        #region variables
        /// <summary>
        /// Shared by every instance and reset by each constructor from the um_admin_url setting
        /// with "Default.aspx" appended.
        /// </summary>
        private static string AdminURL = "";
        #endregion
    }
}
