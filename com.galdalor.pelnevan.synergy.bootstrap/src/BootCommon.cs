/*
 * Answers startup questions about the environment: whether the current user holds the built-in
 * Administrators role and whether development mode is on. It also starts other programs with an
 * elevation request when needed. Development mode begins from a version comparison against the
 * main executable and is then overridden by command-line switches. runAsAdmin consults
 * haveAdminRights before each launch.
 */
using System;
using System.Security.Principal;
using System.Diagnostics;

namespace com.galdalor.pelnevan.synergy.bootstrap
{
    public class BootCommon
    {
        private static BootCommon bcInstance = null;
        private static System.Object objLock = new System.Object();
        private const string strDevelopmentVersion = "2.0.0.5";
        private static System.Version vDevelopmentVersion = new System.Version(strDevelopmentVersion);

        public static BootCommon Instance
        {
            get
            {
                lock (objLock)
                {
                    if (bcInstance == null)
                    {
                        bcInstance = new BootCommon();
                    }
                }
                return bcInstance;
            }
        }

        public bool haveAdminRights()
        {
            bool bHaveRights = false;
            WindowsIdentity currentUser = WindowsIdentity.GetCurrent();
            if (currentUser != null)
            {
                WindowsPrincipal wpUser = new WindowsPrincipal(currentUser);
                if (wpUser != null)
                {
                    // Under User Account Control, an unelevated process run by an administrator
                    // reports false here.
                    bHaveRights = wpUser.IsInRole(WindowsBuiltInRole.Administrator);
                }
            }
            return bHaveRights;
        }

        public bool GetDevelopmentMode()
        {
            bool bDevelopmentMode = false;
            Version vSynergy = AssemblyUtil.Instance.GetSynergyVersion();
            if (vSynergy.CompareTo(vDevelopmentVersion) == 0)
            {
                bDevelopmentMode = true;
            }

            string[] args = Environment.GetCommandLineArgs();
            string strLower;
            // Switches are read in order and the last one wins, so "-dev -NODEV" ends in false.
            // Matching ignores case, and the program path at index 0 never matches.
            foreach (string strArg in args)
            {
                strLower = strArg.ToLower();
                if (strLower.CompareTo("-dev") == 0)
                {
                    bDevelopmentMode = true;
                }
                else if (strLower.CompareTo("-nodev") == 0)
                {
                    bDevelopmentMode = false;
                }
            }

            return bDevelopmentMode;
        }

        public bool runAsAdmin(string strFileName)
        {
            return runAsAdmin(strFileName, null, -1);
        }

        public bool runAsAdmin(string strFileName, string strArgs,
            int nWaitToComplete)
        {
            bool bSuccessful = false;
            Process p = null;

            try
            {
                p = new Process();
                p.StartInfo.FileName = strFileName;
                if (!haveAdminRights())
                {
                    // The runas verb asks the shell for elevation. It is skipped when the process
                    // already has the rights, so no prompt appears.
                    p.StartInfo.Verb = "runas";
                }
                if (strArgs != null)
                {
                    p.StartInfo.Arguments = strArgs;
                }
                p.Start();

                // A positive value waits at most that many milliseconds; zero or -1 returns as
                // soon as the process starts. Success only means the start did not throw, even if
                // the wait timed out. A declined elevation prompt raises an exception and yields
                // false.
                if (nWaitToComplete > 0)
                {
                    p.WaitForExit(nWaitToComplete);
                }
                bSuccessful = true;
            }
            catch (Exception) { }
            finally
            {
                if (p != null)
                {
                    p.Dispose();
                }
            }

            return bSuccessful;
        }
    }
}
