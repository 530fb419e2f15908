/*
 * Uploads the locally stored user-activity XML to a server on a background thread and deletes the
 * local copy once the server accepts it. SyncronizeUserMatrix starts the thread, which first
 * probes a server URI and posts the file only if the probe succeeds. The URLs and the file path
 * are read from configuration once, when the type is first used. Failures during the probe or the
 * post go to the XML log without a dialog; other failures go through WriteExceptionLog.
 */
using System;
using System.Globalization;
using System.Net;
using System.Text;
using System.IO;
using System.Xml;
using System.Threading;

namespace BRANOVEL.BML
{
    public class SyncUserMatrix : BaseExceptions
    {

        private static String AdminURL = PathManager.getTagValue("usermatrixAdminURL");
        public readonly static string userMatrix = PathManager.getfilePath("usermatrixfilePath",true);
        public static string SERVER_APP_URI = PathManager.getTagValue("usermatrixServerAppURI");
        private string SERVER_APP_URI_XML_PATH="";

         void run()
        {
            try
            {
                // The probe URI is rebuilt on each run from the configured URI plus a string
                // formatted from the current time.
                SERVER_APP_URI_XML_PATH = SERVER_APP_URI + DateTime.Now.ToString("yymmmmddMM");
                if (ConnectingToServer())
                {
                    
                    PostData();
                }
            }
            catch (Exception ex)
            {

                BaseExceptions.WriteExceptionLog(ex);

            }
        }

        public void SyncronizeUserMatrix()
        {
            try
            {
                // A background thread does not keep the process alive, so an upload still running
                // when the application exits is stopped.
                Thread th = new Thread(new ThreadStart(run));
                th.IsBackground = true;
                th.Start();
            }
            catch (Exception ex)
            {

                BaseExceptions.WriteExceptionLog(ex);

            }
        }

        private bool PostData()
        {
            XmlDocument xmlDoc = new XmlDocument();
            bool isSuccess = false;
            System.IO.Stream responseStream = null;
            // With no local file, nothing is sent and false is returned.
            if ((System.IO.File.Exists(userMatrix) == true))
            {
                try
                {
                    
                    // The file is loaded as XML before sending, so a malformed file throws and is
                    // logged rather than posted.
                    xmlDoc.Load(userMatrix);
                    String xmlData = xmlDoc.OuterXml;
                    String timeStamp = DateTime.Now.ToString("yyyymmMMddss");
                    string url = AdminURL + timeStamp;

                    // Create a request using a URL that can receive a post. 
                    WebRequest req = WebRequest.Create(url);
                    HttpWebRequest request = req as HttpWebRequest;

                    // Set the Method property of the request to POST.
                    request.Method = "POST";
                    request.Headers.Add("Accept-Language", CultureInfo.CurrentCulture.ToString());
                    request.ContentType = "text/xml";
                    request.CookieContainer = new CookieContainer();

                    // Closing the writer closes the request stream, so the body is complete before
                    // GetResponse is called.
                    StreamWriter writer = new StreamWriter(request.GetRequestStream());
                    writer.Write(xmlData);
                    writer.Close();
                    writer.Dispose();

                    // Get the response.
                    HttpWebResponse response = (HttpWebResponse)request.GetResponse();
                    CookieCollection objCookies = response.Cookies;

                    responseStream = response.GetResponseStream();

                    // Pipes the stream to a higher level stream reader with the required encoding format.
                    StreamReader readStream = new StreamReader(responseStream, Encoding.UTF8);
                    String strInfo = readStream.ReadToEnd();
                    // Only a body of exactly "1" counts as acceptance; any other reply keeps the
                    // local file, so a later run sends it again.
                    if (strInfo == "1")
                    {
                        //Local user data is deleted once the server has accepted it
                        isSuccess = true;
                        DeleteUserData();
                    }                    
                    else
                    {
                        isSuccess = false;
                    }
                }
                catch (System.Exception ex)
                {
                    BaseExceptions.LogException(ex);
                    isSuccess = false;

                }
                finally
                {
                    if (responseStream != null)
                    {
                        responseStream.Close();
                        responseStream.Dispose();
                        responseStream = null;
                    }
                }
            }
            return isSuccess;
        }

        public static void DeleteUserData()
        {
            try
            {
                String fileName = userMatrix;
                if (System.IO.File.Exists(fileName) == true)
                    System.IO.File.Delete(fileName);
            }
            catch (Exception ex)
            {

                BaseExceptions.WriteExceptionLog(ex);

            }
        }

        private bool ConnectingToServer()
        {
            bool isSuccess = true;
            bool isConeected=false;
            // The Uri constructor runs outside the try, so a malformed configured URI throws up to
            // run's catch and is reported through WriteExceptionLog.
            HttpWebRequest webReq = (HttpWebRequest)WebRequest.Create(new Uri(SERVER_APP_URI_XML_PATH));
           // 10000 ms, so an unreachable server fails the probe after about ten seconds.
           webReq.Timeout = 10000;
           try
           {
               // ContentLength is a long: 0 gives false, and any other value gives true, including
               // -1 when the server sends no length. The response is closed, so that the probe does
               // not keep one of the few connections to the server that later requests wait for.
               using (WebResponse probe = webReq.GetResponse())
               {
                   isConeected = Convert.ToBoolean(probe.ContentLength);
               }
           }
           catch (System.Exception ex)
           {
               BaseExceptions.LogException(ex);
              isConeected = false;
              isSuccess = false;
               
           }

            if (isConeected == false)
            {
                isSuccess = false;
            }
            return isSuccess;
        }

    }
}
