Imports System.Web
Imports com.galdalor.pelnevan.synergy.bootstrap
Imports com.galdalor.pelnevan.synergy.common
Imports Xunit

Public Class MetricsAndErrorsTests

    ''' <summary>
    ''' A plug-in's start is logged; at exit the usage is logged and, for a signed-in user, the log is
    ''' posted to the licence server, whose refusal is logged while the log is kept.
    ''' </summary>
    <Fact>
    Public Sub PluginStartAndUsageArePostedAtExitAndRefusalIsLogged()
        OnUi(Sub()
                 OpenMainWindow()
                 Assert.Equal(LoginUtil.LoginResult.SUCCESS, LoginUtil.Instance.login("alice", "synergy"))
                 Invoke(LoaderObject("SynergyController"), "OnShutdown")

                 Dim recs As String()() = MetricRecords()
                 Assert.Contains(recs, Function(r) r(1) = TestPlugin.ID AndAlso r.Skip(2).SequenceEqual({"7", "1", "started"}))
                 Assert.Contains(recs, Function(r) r(2) = "120" AndAlso r(4).StartsWith("alice,"))
                 Dim usage As String() = recs(recs.Length - 2)
                 Assert.Equal({"com.galdalor.pelnevan.synergy.SynergyApp", "2", "0"}, usage.Skip(1).Take(3))
                 Assert.Equal(3, usage.Skip(4).Count(Function(s) Long.TryParse(s, Nothing)))
                 Assert.Equal({"com.galdalor.sepo.synergy.SynergyApp", "6", "0", ""}, recs.Last().Skip(1))
             End Sub)
    End Sub

    ''' <summary>
    ''' What the loader's exception handler does with an error: a metric record (message and stack
    ''' URL-encoded so the tab-separated record stays whole), then SupportUtil logs it to the trace
    ''' and shows it. The handler also asks SupportUtil to end the program, which is left out here.
    ''' </summary>
    <Fact>
    Public Sub UnhandledErrorIsLoggedAndShown()
        OnUi(Sub()
                 Dim ex As Exception = Nothing
                 Try
                     Throw New InvalidOperationException("broken" & vbTab & "state" & vbCrLf & "here")
                 Catch e As Exception
                     ex = e
                 End Try
                 Invoke(LoaderObject("SynergyExceptionHandler"), "LogExceptionToMetrics", ex)
                 Dim rec As String() = MetricRecords().Last()
                 Assert.Equal({"com.galdalor.sepo.synergy.SynergyApp", "8", "0", GetType(Host).Assembly.FullName, HttpUtility.UrlEncode(ex.Message)}, rec.Skip(1).Take(5))
                 Assert.Contains("   at Framework.Tests.MetricsAndErrorsTests", HttpUtility.UrlDecode(rec(6)))
                 Assert.Equal(7, rec.Length)

                 Dim sw As New StringWriter
                 Dim listener As New TextWriterTraceListener(sw)
                 Trace.Listeners.Add(listener)
                 Dialogs.Answer("GaldaLor Synergy", DialogResult.OK)
                 Dim nSeen As Integer = Dialogs.Seen.Count
                 SupportUtil.Instance.HandleException(ex, True, True, False)
                 Trace.Listeners.Remove(listener)
                 listener.Flush()
                 Assert.Contains("System.InvalidOperationException: broken", sw.ToString())
                 Assert.Equal({"GaldaLor Synergy"}, Dialogs.Seen.Skip(nSeen))
             End Sub)
    End Sub

End Class
