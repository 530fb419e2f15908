/*
 * Keeps one shared, append-only metrics file in the user data directory and writes one
 * tab-separated record per Log call. The first access to Instance builds the object, which sets
 * the file path and moves a file left in the old data directory. Log and ClearLog then share one
 * lock, so appends and deletion do not interleave within the process. SynergyMetricsPost encrypts
 * this file for upload and clears it after a successful post.
 */
using System;
using System.IO;
using GaldaLor.Synergy.BootStrap;
using GaldaLor.Synergy.Common;

namespace GaldaLor.Synergy.Metrics
{
    public class SynergyMetricsLog
    {
        private const string MetricsFileName   = "SynergyMetrics.dat";
        /// <summary>
        /// Index 0 is the separator, so the five fields are time, id, code, subCode and data joined
        /// by tabs; e.g. time 1000, id "app", code 5 and the defaults give "1000\tapp\t5\t0\t" with
        /// an empty data field.
        /// </summary>
        private const string MetricRecordFormat = "{1}{0}{2}{0}{3}{0}{4}{0}{5}";

        private static object objLog = new object();

        private static object objLock = new object();

        public static SynergyMetricsLog Instance
        {
            get
            {
                // The lock makes the null check and the creation one step, so threads that call
                // first at the same time all get the same instance.
                lock (SynergyMetricsLog.objLock)
                {
                    if (SynergyMetricsLog.instance == null)
                    {
                        SynergyMetricsLog.instance = new SynergyMetricsLog();
                    }
                    return SynergyMetricsLog.instance;
                }
            }
        }

        private static SynergyMetricsLog instance = null;

        private String fileName;

        private SynergyMetricsLog()
        {
            this.InitializeLogFile();
        }

        public String FileName
        {
            get
            {
                return fileName;
            }
        }

        // The metrics file is stored in the user's directory. Versions before 3.1 of Synergy had the Metrics file in the
        // Synergy root directory. This routine will handle the case where Synergy is upgraded from a version before 3.1
        // and the metrics file exists in the Synergy directory instead of the user directory.
        private void InitializeLogFile()
        {
            SynergySettings synSettings = SynergySettings.Instance;
            fileName = Path.Combine(synSettings.DataDirectory, SynergyMetricsLog.MetricsFileName);

            if (!File.Exists(FileName))
            {
                String oldFileName = Path.Combine(synSettings.OldDataDirectory, SynergyMetricsLog.MetricsFileName);

                // The file is copied and then deleted, so the old file survives if the copy fails;
                // errors are swallowed, and Log then starts a fresh file at the new path.
                if (File.Exists(oldFileName))
                {
                    try
                    {
                        File.Copy(oldFileName, FileName);
                        if (File.Exists(FileName))
                        {
                            File.Delete(oldFileName);
                        }
                    }
                    catch
                    {
                    }
                }
            }
        }

        public bool ClearLog()
        {
            bool isCleared = false;
            lock (objLog)
            {
                try
                {
                    // Deleting a missing file does not throw, so this also returns true when there
                    // is nothing to clear; it returns false only when the delete raises an error.
                    File.Delete(fileName);
                    isCleared = true;
                }
                catch { }
            }
            return isCleared;
        }

        public bool Log(String id, int code, int subCode = 0, String data = "")
        {
            bool isLogged = false;
            lock (objLog)
            {
                try
                {
                    // Append creates the file when it is missing, and FileShare.Read lets others
                    // read it during the write. Any I/O error leaves isLogged false instead of
                    // throwing.
                    FileStream fileStream = new FileStream(fileName, FileMode.Append, FileAccess.Write, FileShare.Read);
                    if (fileStream != null)
                    {
                        StreamWriter streamWriter = new StreamWriter(fileStream);
                        if (streamWriter != null)
                        {
                            object[] vars = {'\t', TimeUtil.GetUnixTime(), id, code, subCode, data};
                            String record = String.Format(SynergyMetricsLog.MetricRecordFormat, vars);
                            streamWriter.WriteLine(record);
                            // Closing the writer flushes the record and also closes the underlying
                            // FileStream.
                            streamWriter.Close();

                            isLogged = true;
                        }
                    }
                }
                catch
                {
                }
            }
            return isLogged;
        }
    }
}
