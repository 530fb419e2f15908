/*
 * Reports errors for support: writes the exception with its full stack trace to the trace log
 * (a file in the temp folder once Initialize has run), shows it to the user and, when asked, ends
 * the program.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Text;
using System.Windows.Forms;

namespace com.galdalor.pelnevan.synergy.bootstrap
{
    public class SupportUtil
    {
        private static SupportUtil suInstance = null;
        private static System.Object objLock = new System.Object();
        private const string strLogFileName = "SynergySupport.log";
        private static bool bInitialized = false;

        public static SupportUtil Instance
        {
            get
            {
                lock (objLock)
                {
                    if (suInstance == null)
                    {
                        suInstance = new SupportUtil();
                    }
                }
                return suInstance;
            }
        }

        private SupportUtil() { }

        /// <summary>
        /// Sends the trace log to SynergySupport.log in the temp folder.
        /// </summary>
        public static void Initialize()
        {
            lock (objLock)
            {
                if (!bInitialized)
                {
                    bInitialized = true;
                    Trace.Listeners.Add(new TextWriterTraceListener(
                        Path.Combine(Path.GetTempPath(), strLogFileName)));
                    Trace.AutoFlush = true;
                }
            }
        }

        public void HandleException(Exception ex, bool bLogException, bool bShowException,
            bool bExitApplication)
        {
            string strDetails = EnhancedStackTrace(ex);
            if (bLogException)
            {
                Trace.WriteLine(string.Format("{0:s} {1}", DateTime.Now, strDetails));
            }
            if (bShowException)
            {
                MessageBox.Show(string.Format("An unexpected error occurred in GaldaLor Synergy:{0}{0}{1}",
                    Environment.NewLine, strDetails), "GaldaLor Synergy",
                    MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            if (bExitApplication)
            {
                Environment.Exit(1);
            }
        }

        /// <summary>
        /// The exception and each inner exception: type, message and stack frames with file and
        /// line where known.
        /// </summary>
        public string EnhancedStackTrace(Exception ex)
        {
            StringBuilder sbTrace = new StringBuilder();
            for (Exception exThis = ex; exThis != null; exThis = exThis.InnerException)
            {
                sbTrace.AppendFormat("{0}: {1}", exThis.GetType().FullName, exThis.Message).AppendLine();
                StackFrame[] arrFrames = new StackTrace(exThis, true).GetFrames();
                if (arrFrames == null)
                {
                    continue;
                }
                foreach (StackFrame sfThis in arrFrames)
                {
                    System.Reflection.MethodBase mbThis = sfThis.GetMethod();
                    if (mbThis == null)
                    {
                        continue;
                    }
                    sbTrace.AppendFormat("   at {0}.{1}", mbThis.DeclaringType?.FullName, mbThis.Name);
                    if (sfThis.GetFileName() != null)
                    {
                        sbTrace.AppendFormat(" in {0}:line {1}", sfThis.GetFileName(), sfThis.GetFileLineNumber());
                    }
                    sbTrace.AppendLine();
                }
            }
            return sbTrace.ToString();
        }
    }
}
