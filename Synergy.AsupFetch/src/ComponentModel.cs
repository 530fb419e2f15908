/*
 * Declares the shared contracts for fetching sections: failure categories, the command-runner and
 * string-download abstractions, section-skip choices, the access-details record, and a helper that
 * reads a zip entry as text.
 */
using Ionic.Zip;
using System.IO;
using System.Net.Cache;

namespace Synergy.AsupFetch
{
    public enum CommandRunnerExceptionStatus
    {
        NameResolutionFailure,
        AuthenticationFailed,
        TimeOut,
        ConnectFailure,
        UserRoleLacksRequiredCapability,
        NotAStorageSystem,
        ApiNotAvailableOnThisTransport,
        // Read by 035's controller Test (AsupSystemControl): causes this runner does not report,
        // and two names for causes above.
        MissingUsernameOrPassword,
        CommandExecutionError,
        TelnetPortIsNotOpen,
        TransportErrorWhilstSendingMessage,
        TransportErrorWhilstReceivingResponse,
        HostUnreachable = NameResolutionFailure,
        UserAuthenticationFailed = AuthenticationFailed
    }

    public interface IDownloadStrings
    {
        string DownloadString(string address);

        RequestCachePolicy CachePolicy { get; set; }
    }

    public enum SectionSkipOptions
    {
        SkipNothing,
        SkipCompressedOnly,
        SkipUsualSuspects,
        LoadSpecifiedSections,
        LoadOnlySpecifiedSections,
        // 035's wizard (with the sections its parser needs) and 059 (with SYSCONFIG-A) load only
        // the sections they name, as LoadOnlySpecifiedSections.
        EventLogs,
        SkipProprietarySections
    }

    public interface IRunCommandsAgainstStorageSystems
    {
        string RunCommand(
            StorageSystemAccessDetails accessDetails,
            string command);
    }

    /// <summary>
    /// As a struct it compares by the values of its four fields, which lets the command runner tell
    /// when it can reuse its server object.
    /// </summary>
    public struct StorageSystemAccessDetails
    {
        public string HostName;
        public string UserName;
        public string Password;
        public string Transport;
    }

    public static class ZipFileHelper
    {
        /// <summary>
        /// Opens the entry's decompressed stream and reads all of it with StreamReader's default
        /// decoding, which is UTF-8 unless a byte-order mark says otherwise. Both readers are
        /// disposed before returning.
        /// </summary>
        public static string ExtractToString(this ZipEntry entry)
        {
            using (var readStream = entry.OpenReader())
            {
                using (var reader = new StreamReader(readStream))
                {
                    return reader.ReadToEnd();
                }
            }
        }
    }
}
