using System;
using System.Linq;
using System.Reflection;
using System.Web;
using GaldaLor.Synergy.Program;
using Xunit;

public class ExitAndErrorTests
{
    /// <summary>
    /// What the program's error handler (which App hooks to the dispatcher) logs for an unhandled
    /// error: metric 8 with the failing assembly, and the message and stack URL-encoded so that the
    /// tab-separated record stays whole. Showing the error is SupportUtil's, tested with the loader.
    /// </summary>
    [Fact]
    public void UnhandledErrorIsLoggedAsMetric8()
    {
        Host.Init();
        Exception ex;
        try
        {
            throw new InvalidOperationException("broken\tstate\r\nhere");
        }
        catch (Exception e)
        {
            ex = e;
        }
        typeof(ApplicationErrorHandler).GetMethod("LogExceptionToMetrics", BindingFlags.Instance | BindingFlags.NonPublic)
            .Invoke(new ApplicationErrorHandler(), new object[] { ex });

        string[] record = Host.MetricRecords().Last();
        Assert.Equal(new[] { "com.galdalor.sepo.synergy.SynergyApp", "8", "0", typeof(ExitAndErrorTests).Assembly.FullName, HttpUtility.UrlEncode(ex.Message) },
            record.Skip(1).Take(5));
        Assert.Contains("InvalidOperationException: broken", HttpUtility.UrlDecode(record[6]));
        Assert.Equal(7, record.Length);
    }
}
