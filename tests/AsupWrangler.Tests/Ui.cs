using System;
using System.IO;
using System.Reflection;
using System.Runtime.ExceptionServices;
using System.Threading;
using System.Windows.Forms;
using Xunit;

namespace AsupWrangler.Tests
{
    /// <summary>
    /// One UI thread for the forms of all tests (started on first use), running the bodies the tests
    /// hand it; and finding a screen's controls by name, type or text.
    /// </summary>
    static class Ui
    {
        /// <summary>Holds what a run writes; deleted when the run ends.</summary>
        public static readonly string TemporaryFolder = Path.Combine(Path.GetTempPath(), "AsupWrangler.Tests." + Guid.NewGuid().ToString("N"));
        static Control ui;
        static SynchronizationContext context;

        public static void Run(Action body)
        {
            lock (typeof(Ui))
            {
                if (ui == null)
                {
                    UseTemporaryConfigFolder();
                    var ready = new ManualResetEvent(false);
                    var thread = new Thread(() =>
                    {
                        ui = new Control();
                        ui.CreateControl();
                        context = new WindowsFormsSynchronizationContext();
                        ready.Set();
                        Application.Run();
                    }) { IsBackground = true };
                    thread.SetApartmentState(ApartmentState.STA);
                    thread.Start();
                    ready.WaitOne();
                    // Mono ends a run with exit code 1 now and then while this thread still pumps: end it first.
                    AppDomain.CurrentDomain.ProcessExit += (s, e) =>
                    {
                        ui.BeginInvoke(new Action(Application.ExitThread));
                        thread.Join(5000);
                        Directory.Delete(TemporaryFolder, true);
                    };
                }
            }
            Exception error = null;
            var done = ui.BeginInvoke(new Action(() =>
            {
                // Mono runs the body in the test thread's context; BackgroundWorker reports to the
                // context it starts in, which must be this thread's.
                SynchronizationContext.SetSynchronizationContext(context);
                try { body(); } catch (Exception e) { error = e; }
            }));
            Assert.True(done.AsyncWaitHandle.WaitOne(60000), "UI thread still busy after a minute");
            if (error != null) ExceptionDispatchInfo.Capture(error).Throw();
        }

        /// <summary>
        /// The metrics log goes below a temporary folder (XDG_CONFIG_HOME is read on each use);
        /// Mono's certificate stores, which trust the stand-in servers, move along.
        /// </summary>
        static void UseTemporaryConfigFolder()
        {
            var mono = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), ".mono");
            var config = Directory.CreateDirectory(TemporaryFolder).FullName;
            foreach (var file in Directory.Exists(mono) ? Directory.GetFiles(mono, "*", SearchOption.AllDirectories) : new string[0])
            {
                var copy = Path.Combine(config, ".mono", file.Substring(mono.Length + 1));
                Directory.CreateDirectory(Path.GetDirectoryName(copy));
                File.Copy(file, copy);
            }
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", config);
        }

        public static T Get<T>(Func<T> body)
        {
            var result = default(T);
            Run(() => result = body());
            return result;
        }

        /// <summary>Waits (the UI thread keeps running) until the condition, checked on the UI thread, holds.</summary>
        public static void WaitFor(Func<bool> condition, Func<string> whatWasSeen)
        {
            for (var deadline = DateTime.Now.AddSeconds(90); !Get(condition); Thread.Sleep(100))
                Assert.True(DateTime.Now < deadline, "Waited in vain; seen: " + Get(whatWasSeen));
        }

        public static T Find<T>(Control root, Func<T, bool> match = null) where T : Control
        {
            var found = root as T;
            if (found != null && (match == null || match(found)))
                return found;
            foreach (Control child in root.Controls)
                if ((found = Find(child, match)) != null)
                    return found;
            return null;
        }

        public static T Find<T>(Control root, string name) where T : Control
        {
            return Find<T>(root, c => c.Name == name);
        }

        public static object Field(object owner, string name)
        {
            return owner.GetType().GetField(name, BindingFlags.Instance | BindingFlags.NonPublic).GetValue(owner);
        }
    }
}
