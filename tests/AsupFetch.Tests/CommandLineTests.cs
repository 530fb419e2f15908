/*
 * Runs the console program's Main in this process with the console streams redirected, and checks
 * its exit code, standard output and error text for good runs, refused logins, unknown hosts and
 * short argument lists. The last test calls the command runner directly, which Main presumably
 * wraps, to check which failure status it reports. Run swaps Console.Out and Console.Error for
 * StringWriters and always restores them, so each call returns only the text written by that run.
 * The hosts, login and expected command output come from Device.
 */
using System;
using System.IO;
using System.Linq;
using Synergy.AsupFetch;
using Xunit;

namespace AsupFetch.Tests
{
    public class CommandLineTests
    {
        /// <summary>Runs the console program's Main as `AsupFetch args`; returns exit code, stdout and stderr.</summary>
        internal static Tuple<int, string, string> Run(params string[] args)
        {
            // Keeps the real writers so the finally block can put them back even when Main throws;
            // otherwise later tests would write into a discarded StringWriter.
            TextWriter stdout = Console.Out, stderr = Console.Error;
            var output = new StringWriter();
            var error = new StringWriter();
            Console.SetOut(output);
            Console.SetError(error);
            try
            {
                // Arguments are evaluated left to right, so Main has finished before either
                // StringWriter is read, and both strings hold the whole run.
                return Tuple.Create(Program.Main(args), output.ToString(), error.ToString());
            }
            finally
            {
                Console.SetOut(stdout);
                Console.SetError(stderr);
            }
        }

        [Fact]
        public void The_program_prints_every_section_of_a_storage_system_under_its_header()
        {
            // "-t HTTPS" picks the transport; host, user name and password follow as positional
            // arguments.
            var run = Run("-t", "HTTPS", "filer01.example", Device.User, Device.Password);

            Assert.Equal(0, run.Item1);
            Assert.Contains("===== SYSCONFIG-A =====\n" + Device.Output("filer01", "sysconfig -a") + "\n", run.Item2);
            // Assert.Equal on sequences compares order as well as count, so every header must
            // appear once, in the order the dictionary's keys enumerate.
            Assert.Equal(ProvidesAsupSectionContentFromStorageSystem.CommandsBySectionTitle.Keys.Select(k => "===== " + k + " ====="),
                         run.Item2.Split('\n').Where(l => l.StartsWith("=====")));
            // A command the device does not know still gets its header, with the error text as the
            // section content, instead of ending the run.
            Assert.Contains("===== CIFS-DOMAININFO =====\ncifs domaininfo: not found\n", run.Item2);
        }

        [Fact]
        public void A_wrong_password_or_an_unknown_host_prints_the_error_and_exits_1()
        {
            // Without -t, the program's default transport is used.
            var wrongPassword = Run("filer02.example", Device.User, "wrong");
            var unknownHost = Run("-t", "HTTPS", "nosuchfiler.example", Device.User, Device.Password);

            Assert.Equal(1, wrongPassword.Item1);
            Assert.Equal("Authorization failed", wrongPassword.Item3.Trim());
            Assert.Equal(1, unknownHost.Item1);
            Assert.Contains("NameResolutionFailure", unknownHost.Item3);
            // When the host cannot be resolved, nothing at all reaches standard output, not even
            // the first header.
            Assert.Equal("", unknownHost.Item2);
        }

        [Fact]
        public void Too_few_arguments_print_the_usage_and_the_transport_option_needs_three_more()
        {
            Assert.Equal(1, Run("filer01.example", Device.User).Item1);
            // "-t HTTP" uses two of the three arguments, leaving a single positional one, so the
            // usage text is printed.
            var transportOnly = Run("-t", "HTTP", "filer01.example");

            Assert.Equal(1, transportOnly.Item1);
            Assert.StartsWith("Usage: AsupFetch [-t HTTP|HTTPS] hostname username password", transportOnly.Item2);
        }

        [Fact]
        public void The_command_runner_names_the_cause_of_a_failure()
        {
            var runner = new RunsCommandsAgainstStorageSystems();
            Func<string, string, CommandRunnerExceptionStatus> statusOf = (host, password) =>
                Assert.Throws<CommandRunnerException>(() => runner.RunCommand(
                    new StorageSystemAccessDetails { HostName = host, UserName = Device.User, Password = password, Transport = "http" }, "sysconfig -a")).Status;

            Assert.Equal(CommandRunnerExceptionStatus.AuthenticationFailed, statusOf("filer01.example", "wrong"));
            Assert.Equal(CommandRunnerExceptionStatus.NameResolutionFailure, statusOf("nosuchfiler.example", Device.Password));
            // A web server that is no storage system answers the API request with an error page.
            Assert.Equal(CommandRunnerExceptionStatus.NotAStorageSystem, statusOf("updates.example", Device.Password));
            // An unknown transport is rejected with an ArgumentOutOfRangeException rather than a
            // CommandRunnerException, before the empty login is ever used.
            Assert.Throws<ArgumentOutOfRangeException>(() => runner.RunCommand(
                new StorageSystemAccessDetails { HostName = "filer01.example", Transport = "ftp" }, "sysconfig -a"));
        }
    }
}
