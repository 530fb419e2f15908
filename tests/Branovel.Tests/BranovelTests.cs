using System;
using System.Data;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Threading;
using System.Windows.Forms;
using System.Xml;
using BRANOVEL.BML;
using BRANOVEL.Schema;
using Xunit;

/// <summary>
/// BRANOVEL's library as the README's example uses it: sectional details, the usage log and its
/// upload to the usage server (the stand-in), the exception logs and dialog. The viewers are WPF
/// and do not run under Mono. The test process stands where the program stands: the settings
/// beside it (plugins/Hardware Universe/Data/AppPath.xml), the user's data in a folder of its own.
/// </summary>
public class BranovelTests
{
    static readonly string AppData = Path.Combine(Path.GetTempPath(), "Branovel.Tests." + Process.GetCurrentProcess().Id);

    static BranovelTests()
    {
        PathManager.executableFilePath = Path.GetDirectoryName(typeof(BranovelTests).Assembly.Location);
        PathManager.dataSpecialFolder = AppData;
        AppDomain.CurrentDomain.ProcessExit += (s, e) => Directory.Delete(AppData, true);
    }

    [Fact]
    public void ExampleFindsTheSectionalLogsAndUploadsItsViewAndShowsAnError()
    {
        File.Delete(SyncUserMatrix.userMatrix);
        SectionalDetails.VersionRow version = SectionalManager.FindVersion("S7", ReleaseStatus.Current);
        Assert.Equal("S7", version.SectionalID);
        Assert.Equal(1, version.ReleaseStatus);

        new UserMatrixManager().setUserStatistics("IsView", version.SectionalID, "alice", "Employee", "1");
        XmlElement entry = (XmlElement)Load(SyncUserMatrix.userMatrix).SelectSingleNode("/UserMatrix/data");
        Assert.Equal("View", entry.GetAttribute("Action"));
        Assert.Equal("S7", entry.GetAttribute("Sectional"));
        Assert.Equal("alice", entry.GetAttribute("Name"));

        // The usage server takes the log, and the local copy goes.
        new SyncUserMatrix().SyncronizeUserMatrix();
        Assert.True(SpinWait.SpinUntil(() => !File.Exists(SyncUserMatrix.userMatrix), 30000));

        // An error is written to the day's log and shown, with a report to the help desk.
        Control[] dialog = WhileDialogIsShown(() => BaseExceptions.WriteExceptionLog(new InvalidOperationException("Sectional S7 has no pages")));
        Assert.Equal("Sectional S7 has no pages", dialog[0].Text);
        Assert.True(dialog[1].Enabled);
        Assert.Contains("Sectional S7 has no pages", File.ReadAllText(Directory.GetFiles(Path.Combine(AppData, "BRANOVEL", "Logs"), "Exception_*.txt").Single()));
    }

    [Fact]
    public void AnUnknownQuotedOrMissingSectionalHasNoVersion()
    {
        Assert.Null(SectionalManager.FindVersion("S9", ReleaseStatus.Old));
        Assert.Null(SectionalManager.FindVersion("S7' or SectionalID='S9", ReleaseStatus.Current));
        Assert.Null(SectionalManager.FindVersion(null, ReleaseStatus.Current));
    }

    [Fact]
    public void ABrowsedLinkIsRecordedAsALinkAndAnUnknownActionWithoutOne()
    {
        File.Delete(SyncUserMatrix.userMatrix);
        UserMatrixManager usage = new UserMatrixManager();
        usage.setUserStatistics("IsBrowse", "http://products.example/S7", "bob", "Partner", "1");
        usage.setUserStatistics("IsPrint", "S9");
        usage.setUserStatistics("IsZoom", "S9", "bob", "Partner", "1");
        XmlElement[] entries = Load(SyncUserMatrix.userMatrix).SelectNodes("/UserMatrix/data").Cast<XmlElement>().ToArray();
        File.Delete(SyncUserMatrix.userMatrix);

        Assert.Equal(new[] { "Browse", "Print", "" }, entries.Select(e => e.GetAttribute("Action")));
        Assert.Equal(new[] { "", "S9", "S9" }, entries.Select(e => e.GetAttribute("Sectional")));
        Assert.Equal("http://products.example/S7", entries[0].GetAttribute("Link"));
        Assert.False(entries[2].HasAttribute("Action"));
    }

    /// <summary>
    /// A usage log that is not XML is not sent: it stays for a later run, and the failure goes to
    /// the XML exception log without a dialog. A null reference is written to the day's text log,
    /// also without one.
    /// </summary>
    [Fact]
    public void FailuresThatAreOnlyLoggedShowNoDialog()
    {
        File.WriteAllText(SyncUserMatrix.userMatrix, "<UserMatrix><data");
        Control[] dialog = WhileDialogIsShown(() =>
        {
            new SyncUserMatrix().SyncronizeUserMatrix();
            SpinWait.SpinUntil(() => Shared(BaseExceptions.exceptionFilePath).Contains("XmlException"), 30000);
            BaseExceptions.WriteExceptionLog(new NullReferenceException("no sectional selected"));
        });
        Assert.Null(dialog);
        Assert.Equal("<UserMatrix><data", File.ReadAllText(SyncUserMatrix.userMatrix));
        Assert.Contains(LoggedExceptions(), m => m.Contains("XmlException"));
        Assert.Contains("no sectional selected", File.ReadAllText(Directory.GetFiles(Path.Combine(AppData, "BRANOVEL", "Logs"), "Exception_*.txt").Single()));
        File.Delete(SyncUserMatrix.userMatrix);
    }

    static XmlDocument Load(string file)
    {
        XmlDocument doc = new XmlDocument();
        doc.Load(file);
        return doc;
    }

    /// <summary>
    /// The file's text, read without keeping its writer out ("" while it does not exist).
    /// </summary>
    static string Shared(string file)
    {
        if (!File.Exists(file))
        {
            return "";
        }
        using (StreamReader reader = new StreamReader(new FileStream(file, FileMode.Open, FileAccess.Read, FileShare.ReadWrite | FileShare.Delete)))
        {
            return reader.ReadToEnd();
        }
    }

    static string[] LoggedExceptions()
    {
        DataSet log = new DataSet();
        log.ReadXml(BaseExceptions.exceptionFilePath);
        return log.Tables.Count == 0 ? new string[0] : log.Tables[0].Rows.Cast<DataRow>().Select(r => (string)r["Message"]).ToArray();
    }

    /// <summary>
    /// Runs the action; an ExceptionDialog it shows is read (message label, Send Report button)
    /// and closed.
    /// </summary>
    static Control[] WhileDialogIsShown(Action action)
    {
        Control[] seen = null;
        using (System.Windows.Forms.Timer timer = new System.Windows.Forms.Timer { Interval = 100 })
        {
            timer.Tick += (s, e) =>
            {
                Form dialog = Application.OpenForms.OfType<ExceptionDialog>().FirstOrDefault();
                if (dialog != null)
                {
                    seen = new[] { dialog.Controls.Find("lblUserException", true)[0], dialog.Controls.Find("btnSendRepot", true)[0] };
                    dialog.Close();
                }
            };
            timer.Start();
            action();
        }
        return seen;
    }
}
