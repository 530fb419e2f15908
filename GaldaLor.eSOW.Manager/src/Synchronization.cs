/*
 * Starts background file posting for synchronisation: each method builds a FilePostingThread and
 * calls InitiateThread. The methods differ only in what they hand to the constructor: nothing, a
 * Stream, or a string together with a file name. Exceptions are rethrown to the caller.
 */
using System;
using GaldaLor.eSOW.Library;

namespace GaldaLor.eSOW.Manager
{
    /// <summary>
    /// To Operate Sync Mechanism.
    /// </summary>
    public class Synchronization
    {
        private Common oCommon = new Common();

        /// <summary>
        /// To Sync On Application Start
        /// </summary>
        public void SyncOnApplicationStart()
        {
            try
            {
                // No file data is passed at application start; the thread is built with the
                // parameterless constructor.
                FilePostingThread oFilePostingThread = new FilePostingThread();
                oFilePostingThread.InitiateThread();
            }
            catch (Exception Ex)
            {
                throw Ex;
            }
        }

        /// <summary>
        /// To Sync On MyPortFolio Click
        /// </summary>
        public void SyncOnMyPortFolioClick(System.IO.Stream _fileData, String _fileName)
        {
            try
            {
                // The caller's Stream goes to the thread together with its file name.
                FilePostingThread oFilePostingThread = new FilePostingThread(_fileData, _fileName);
                oFilePostingThread.InitiateThread();
            }
            catch (Exception Ex)
            {
                throw Ex;
            }

        }

        /// <summary>
        /// To Sync On Project Report Generation
        /// </summary>
        public void SyncOnReportGeneration(string _fileData, String _fileName)
        {
            try
            {
                // Report content arrives as a string rather than a Stream, so the string overload
                // of the constructor is used.
                FilePostingThread oFilePostingThread = new FilePostingThread(_fileData, _fileName);
                oFilePostingThread.InitiateThread();
            }
            catch (Exception Ex)
            {
                throw Ex;
            }

        }
    }
}
