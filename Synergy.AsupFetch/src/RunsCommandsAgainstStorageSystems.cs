/*
 * Runs a console command on an appliance through the management API and returns its text output.
 * RunCommand first makes sure the server object matches the given access details, rebuilding it
 * only when they differ from the last call. It then wraps the command as a system-cli request,
 * sends it and checks the output for a permission-denied reply. Login, network and permission
 * failures become CommandRunnerException with a status naming the cause, while other API errors
 * pass through unchanged.
 */
using System;
using System.Net;
using GaldaLor.Manage;
using System.Net.Sockets;

namespace Synergy.AsupFetch
{
    public class RunsCommandsAgainstStorageSystems : IRunCommandsAgainstStorageSystems
    {
        public RunsCommandsAgainstStorageSystems()
        {
            lastAccessDetails = new StorageSystemAccessDetails
            {
                HostName = string.Empty,
                UserName = string.Empty,
                Password = string.Empty,
                Transport = string.Empty
            };
        }

        public string RunCommand(
            StorageSystemAccessDetails accessDetails,
            string command)
        {
            // Runs outside the try block, so an unsupported transport surfaces as
            // ArgumentOutOfRangeException rather than CommandRunnerException.
            RefreshServerObject(accessDetails);

            try
            {
                var output = RunCommandGetOutput(command);
                ThrowIfOutputIndicatesInsufficientPrivileges(command, output);
                return output;
            }
            catch (NaAuthException e)
            {
                // NaAuthException is caught ahead of the general NaException, so login failures
                // map to AuthenticationFailed and skip the network checks.
                throw new CommandRunnerException(CommandRunnerExceptionStatus.AuthenticationFailed, e.Message, e);
            }
            catch (NaException e)
            {
                // Throws a categorised exception when the error wraps a WebException. Otherwise it
                // returns, and the original NaException is rethrown with its stack intact.
                HandleWebExceptions(e);

                throw;
            }
        }

        /// <summary>
        /// Once a WebException is found this method never returns normally, because every branch
        /// throws and throwIt always throws. Later checks therefore run only when earlier ones
        /// didn't match. A socket-level timeout is reported as TimeOut whatever the WebException
        /// status is.
        /// </summary>
        private static void HandleWebExceptions(NaException ex)
        {
            var webException = ex.InnerException as WebException;

            if (webException == null)
            {
                return;
            }

            Action<CommandRunnerExceptionStatus> throwIt = commandExceptionStatus =>
                {
                    throw new CommandRunnerException(
                        commandExceptionStatus, ex.InnerException.Message, ex);
                };

            if ((webException.InnerException is SocketException)
                && ((SocketException)webException.InnerException).SocketErrorCode == SocketError.TimedOut)
            {
                throwIt(CommandRunnerExceptionStatus.TimeOut);
            }

            Action<WebExceptionStatus, CommandRunnerExceptionStatus> conditionalThrowIt = (webExceptionStatus, commandExceptionStatus) =>
            {
                if (webException.Status.Equals(webExceptionStatus))
                {
                    throwIt(commandExceptionStatus);
                }
            };

            conditionalThrowIt(WebExceptionStatus.NameResolutionFailure, CommandRunnerExceptionStatus.NameResolutionFailure);
            conditionalThrowIt(WebExceptionStatus.Timeout, CommandRunnerExceptionStatus.TimeOut);
            conditionalThrowIt(WebExceptionStatus.ConnectFailure, CommandRunnerExceptionStatus.ConnectFailure);

            // For an HTTP error response, a Server header starting with GaldaLor/ means the
            // appliance answered but refused this API on this transport. Any other server is
            // reported as not being an appliance.
            if (webException.Status == WebExceptionStatus.ProtocolError)
            {
                var server = webException.Response.Headers["Server"];
                if (!string.IsNullOrEmpty(server) && server.StartsWith("GaldaLor/"))
                {
                    throw new CommandRunnerException(
                        CommandRunnerExceptionStatus.ApiNotAvailableOnThisTransport,
                        "API not available on this transport.",
                        ex);
                }

                throw 
                    new CommandRunnerException(
                        CommandRunnerExceptionStatus.NotAStorageSystem, 
                        "Host does not appear to be a GaldaLor storage system.", 
                        ex);
            }

            // Otherwise
            throw 
                new CommandRunnerException(
                    CommandRunnerExceptionStatus.ConnectFailure,
                    ex.InnerException.Message, 
                    ex);
        }

        /// <summary>
        /// Splits on single spaces with no quoting, so "df -r -L" becomes the arg children df, -r
        /// and -L inside a system-cli element. Two adjacent spaces would add an empty arg.
        /// </summary>
        static NaElement BuildCommandElementFromString (
            string command)
        {
            var args = new NaElement("args");
            foreach (var s in command.Split(' '))
            {
                args.AddNewChild("arg", s);
            }

            var result = new NaElement("system-cli");
            result.AddChildElement(args);
            return result;
        }

        private string RunCommandGetOutput(string command)
        {
            var result = 
                server.InvokeElem(BuildCommandElementFromString(command));
            return GetCliOutput(result);
        }

        private static void ThrowIfOutputIndicatesInsufficientPrivileges(string command, string output)
        {
            if (CliOutputIndicatesRoleMissingRequiredCapability(output))
            {
                var exceptionMessage = string.Format("User lacks capability to run command: {0}", command);
                throw new CommandRunnerException(CommandRunnerExceptionStatus.UserRoleLacksRequiredCapability, exceptionMessage);
            }
        }

        /// <summary>
        /// Plain prefix match, so output that mentions the phrase only further in is not treated as
        /// a denial.
        /// </summary>
        static bool CliOutputIndicatesRoleMissingRequiredCapability(string content)
        {
            // Looks like storage system doesn't report errant CLI command in any error code.
            // The stderr is just an indicator, but part of the standard output contains the real message.
            return content.StartsWith("Permission denied,"); 
        }

        private static string GetCliOutput(NaElement result)
        {
            return result.GetChildByName("cli-output").GetContent();
        }

        /// <summary>
        /// The details are a struct, so Equals compares all four fields. A change to any of them
        /// builds a fresh NaServer, while identical details reuse the existing one.
        /// </summary>
        private void RefreshServerObject(StorageSystemAccessDetails accessDetails)
        {
            if (lastAccessDetails.Equals(accessDetails))
            {
                return;
            }

            server = new NaServer(accessDetails.HostName, 1, 0);
            // Host-equivalence authentication is chosen only when both user name and password are
            // empty. If either is given, the login-and-password style is used.
            if (string.IsNullOrEmpty(accessDetails.UserName) && string.IsNullOrEmpty(accessDetails.Password))
            {
                server.Style = NaServer.AUTH_STYLE.HOSTSEQUIV;
            }
            else
            {
                server.Style = NaServer.AUTH_STYLE.LOGIN_PASSWORD;
            }

            server.SetAdminUser(accessDetails.UserName, accessDetails.Password);

            // Matched case-insensitively: empty or "http" selects HTTP, "https" selects HTTPS, and
            // anything else throws.
            if (string.IsNullOrEmpty(accessDetails.Transport) || accessDetails.Transport.ToLower().Equals("http"))
            {
                server.TransportType = NaServer.TRANSPORT_TYPE.HTTP;
            }
            else if (accessDetails.Transport.ToLower().Equals("https"))
            {
                server.TransportType = NaServer.TRANSPORT_TYPE.HTTPS;
            }
            else
            {
                throw new ArgumentOutOfRangeException("accessDetails", "transport must be HTTP or HTTPS");
            }

            // Recorded only after every setting succeeds, so an invalid transport is not
            // remembered and a repeat call with the same details is checked again.
            lastAccessDetails = accessDetails;
        }

        private StorageSystemAccessDetails lastAccessDetails;
        private NaServer server;
    }
}
