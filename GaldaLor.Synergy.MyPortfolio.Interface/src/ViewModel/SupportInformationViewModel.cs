/*
 * Takes a one-time snapshot of machine, user and Synergy details in its constructor and exposes it
 * as read-only strings for the support panel to bind. Memory figures come from ComputerInfo in
 * binary megabytes and disk figures from the drive holding the system directory in decimal
 * gigabytes, all rounded up. Three commands then act on that snapshot: copying it as labelled text
 * to the clipboard, opening the support address, and starting an entitlement request email.
 * Nothing refreshes after construction, so current data needs a new instance.
 */
using Microsoft.VisualBasic.Devices;
using com.galdalor.pelnevan.synergy.bootstrap;
using GaldaLor.Synergy.Common;
using GaldaLor.Synergy.Core.ViewModelSupport;
using GaldaLor.Synergy.MyPortfolio.Interface.Utility;
using GaldaLor.Synergy.Metrics;
using System;
using System.Diagnostics;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Text;
using Clipboard = System.Windows.Clipboard;
using Environment = System.Environment;
using Screen = System.Windows.Forms.Screen;

namespace GaldaLor.Synergy.MyPortfolio.Interface.ViewModel
{
    public class SupportInformationViewModel
    {
        public SupportInformationViewModel()
        {
            ComputerInfo systemInfo = new ComputerInfo();
            // Uses the first screen in the list, and WorkingArea excludes taskbars, so the size
            // shown can be smaller than the full display resolution.
            Rectangle resolution = Screen.AllScreens[0].WorkingArea;
            // The first two characters of the system directory form the drive prefix, e.g.
            // "C:\Windows" gives "C:", which matches the drive named "C:\".
            DriveInfo systemDrive = (DriveInfo.GetDrives().Where(drive => drive.Name.Contains(Environment.SystemDirectory.Substring(0, 2)))).FirstOrDefault();

            LoginUtil loginUtil = LoginUtil.Instance;

            // The first division is integer, the second is floating point, then the result is
            // rounded up; 8589934592 bytes gives 8388608, then 8192.0, so 8192 MB.
            long totalPhysicalMemoryMB =
                GetNearestLongNumber(systemInfo.TotalPhysicalMemory / 1024 / 1024d);
            long availablePhysicalMemoryMB =
                GetNearestLongNumber(systemInfo.AvailablePhysicalMemory / 1024 / 1024d);
            long totalVirtualMemoryMB =
                GetNearestLongNumber(systemInfo.TotalVirtualMemory / 1024 / 1024d);
            long availableVirtualMemoryMB =
                GetNearestLongNumber(systemInfo.AvailableVirtualMemory / 1024 / 1024d);
            // Disk sizes use 1000 per step, not 1024; 500107862016 bytes becomes 500107862, then
            // 500107, then 500.107, rounded up to 501 GB.
            long totalDiskSpaceGB =
                GetNearestLongNumber(systemDrive.TotalSize / 1000 / 1000 / 1000d);
            long totalFreeDiskSpaceGB =
                GetNearestLongNumber(systemDrive.TotalFreeSpace / 1000 / 1000 / 1000d);

            SynergyVersion = AssemblyUtil.Instance.GetSynergyVersion().ToString();
            SynergyFrameworkVersion = AssemblyUtil.Instance.GetSynergyFrameworkVersion().ToString();
            // The architecture text comes from the process environment variable and follows the OS
            // name in parentheses.
            OperatingSystem = string.Format("{0}  ({1})", systemInfo.OSFullName,
                                                Environment.GetEnvironmentVariable("PROCESSOR_ARCHITECTURE"));
            DotNetRuntimeVersion = Environment.Version.ToString();
            OSLanguage = systemInfo.InstalledUICulture.DisplayName;
            ScreenResolution = string.Format("{0} x {1}", resolution.Width, resolution.Height);
            // Each pair is total first, then free, formatted with group separators and no
            // decimals, e.g. "8,192 MB / 3,100 MB".
            PhysicalMemory = string.Format("{0:N0} MB / {1:N0} MB",
                                               totalPhysicalMemoryMB, availablePhysicalMemoryMB);
            VirtualMemory = string.Format("{0:N0} MB / {1:N0} MB",
                                              totalVirtualMemoryMB, availableVirtualMemoryMB);
            DiskSpace = string.Format("{0:N0} GB / {1:N0} GB",
                                          totalDiskSpaceGB, totalFreeDiskSpaceGB);

            // When no metrics response is loaded, EnvironmentData stays empty; otherwise every '&'
            // in the dump becomes a line break so each part shows on its own line.
            var metricsView = SynergyMetricsResponse.CreateFromDefaultFile();
            var synergyEnvironmentData = string.Empty;
            if (metricsView != null)
                synergyEnvironmentData = metricsView.EnvDump.Replace("&", Environment.NewLine);
            LoginName = loginUtil.User.LoginName;
            ContextDetected = loginUtil.ContextString.ToString();
            Entitlements = loginUtil.GetEntitlements();
            EnvironmentData = synergyEnvironmentData;

            // Commands are created after every property is filled, since the copy command reads
            // those properties.
            CopyAllInfotoClipboardCommand = new ComposableCommand(CopyAllInfotoClipboard);
            GaldaLorSynergyOnlineSupportCommand = new ComposableCommand(GaldaLorSynergyOnlineSupport);
            RequestAdditionalEntitlementsCommand = new ComposableCommand(RequestAdditionalEntitlements);
        }

        /// <summary>
        /// Always rounds up, so 8191.2 becomes 8192 and a value like 0.3 becomes 1.
        /// </summary>
        private long GetNearestLongNumber(double value)
        {
            return (long)Math.Ceiling(value);
        }

        public string SynergyVersion { get; private set; }

        public string SynergyFrameworkVersion { get; private set; }

        public string OperatingSystem { get; private set; }

        public string DotNetRuntimeVersion { get; private set; }

        public string OSLanguage { get; private set; }

        public string ScreenResolution { get; private set; }

        public string PhysicalMemory { get; private set; }

        public string VirtualMemory { get; private set; }

        public string DiskSpace { get; private set; }

        public string LoginName { get; private set; }

        public string ContextDetected { get; private set; }

        public string Entitlements { get; private set; }

        public string EnvironmentData { get; private set; }

        public ComposableCommand CopyAllInfotoClipboardCommand { get; set; }

        public ComposableCommand GaldaLorSynergyOnlineSupportCommand { get; set; }

        public ComposableCommand RequestAdditionalEntitlementsCommand { get; set; }

        /// <summary>
        /// Builds two sections in a fixed order, system then user, separated by a blank line, and
        /// replaces any existing clipboard text with the result.
        /// </summary>
        private void CopyAllInfotoClipboard()
        {
            StringBuilder dataToCopy = new StringBuilder();
            dataToCopy.AppendLine("System Information");
            AppendSupportData("Synergy Version", SynergyVersion, dataToCopy);
            AppendSupportData("Synergy Framework Version:", SynergyFrameworkVersion, dataToCopy);
            AppendSupportData("Operating System:", OperatingSystem, dataToCopy);
            AppendSupportData(".NET Runtime Version:", DotNetRuntimeVersion, dataToCopy);
            AppendSupportData("OS Language:", OSLanguage, dataToCopy);
            AppendSupportData("Screen Resolution:", ScreenResolution, dataToCopy);
            AppendSupportData("Physical Memory (Total / Free):", PhysicalMemory, dataToCopy);
            AppendSupportData("Virtual Memory (Total / Free):", VirtualMemory, dataToCopy);
            AppendSupportData("Disk Space (Total / Free):", DiskSpace, dataToCopy);
            dataToCopy.AppendLine();
            dataToCopy.AppendLine("User Information");
            AppendSupportData("Login Name:", LoginName, dataToCopy);
            AppendSupportData("Context Detected:", ContextDetected, dataToCopy);
            AppendSupportData("Entitlements:", Entitlements, dataToCopy);
            AppendSupportData("Environment Data:", EnvironmentData, dataToCopy);
            
            System.Windows.Forms.Clipboard.SetText(dataToCopy.ToString());
        }

        /// <summary>
        /// Each entry is one line with two spaces between label and value, e.g. "OS Language:
        /// English (United States)".
        /// </summary>
        private void AppendSupportData(string heading, string value, StringBuilder dataToCopy)
        {
            dataToCopy.AppendFormat("{0}  {1}{2}", heading, value, Environment.NewLine);
        }

        private void GaldaLorSynergyOnlineSupport()
        {
            // The support address comes from the project resources and is handed to the shell,
            // which opens it with the default handler.
            Process.Start(Properties.Resources.SynergySupportURL);
        }

        private void RequestAdditionalEntitlements()
        {
            // Starts an email to the support address from resources with a fixed subject and an
            // empty body.
            Utility.MailSender email = new Utility.MailSender();
            email.SafeSendEmail(Properties.Resources.SynergySupportEmailAddress, "Synergy Entitlement Request", string.Empty);
        }
    }
}
