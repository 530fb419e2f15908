Imports com.galdalor.pelnevan.synergy.common
Imports com.galdalor.pelnevan.synergy.pluginAPI

Imports System.Reflection

Imports System.Collections.ObjectModel
Imports com.galdalor.pelnevan.synergy.metrics

Imports System.ComponentModel

''' <summary>
''' The bootstrap drives the application through ISynergyFramework. onInitialize reads the
''' development flag and command line and then shows the splash. startupNextInstance feeds a
''' second launch's arguments into the running instance, and shutdown records usage and posts
''' it.
''' </summary>
Public Class SynergyFramework
    Implements bootstrap.ISynergyFramework

    ' the time at which logging started
    Dim timeStarted As DateTime = DateTime.Now

    ' Synergy GUID
    Shared strGUID As String = String.Empty
    ''' <summary>
    ''' Returns the Synergy GUID
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared ReadOnly Property GUID() As String
        Get
            ' An empty string marks the value as not yet read. If the lookup itself returns an
            ' empty string, it is repeated on the next access.
            If strGUID.Length <= 0 Then
                strGUID = bootstrap.AssemblyUtil.Instance.getAssemblyGUID(Assembly.GetExecutingAssembly())
            End If

            Return strGUID
        End Get
    End Property

    ''' <summary>
    ''' Always hands back the single main window instance rather than building a new form.
    ''' </summary>
    Public Function createMainForm() As Windows.Forms.Form Implements bootstrap.ISynergyFramework.createMainForm
        Return frmMainSynergy.Instance
    End Function

    Public Sub logMetricData(strID As String, nCode As Integer, nSubCode As Integer, strData As String) Implements bootstrap.ISynergyFramework.logMetricData
        SynergyMetricsLog.logData(strID, nCode, nSubCode, strData)
    End Sub

    Public Sub onInitialize(commandLineArgs As System.Collections.ObjectModel.ReadOnlyCollection(Of String)) Implements bootstrap.ISynergyFramework.onInitialize
        ' The flag is set before the command line is handled, and the first-instance pass runs
        ' before the splash is shown.
        modCommon.bDeveloperFlag = bootstrap.BootCommon.Instance.getDevelopmentMode()

        processCommandLine(commandLineArgs, True)

        Dim frmSplash As New frmSplashScreen()
        frmSplash.Show()
    End Sub

    Public Sub shutdown(ByVal sender As Object, ByVal e As EventArgs) Implements bootstrap.ISynergyFramework.shutdown
        Dim strUsageStats As String = Nothing


        If frmMainSynergy.Instance Is Nothing Then
            ' With no main window there are no detailed metrics, so a tab-separated line is
            ' built from the elapsed time. After 90 seconds it reads 90, tab, 0, tab, 90.
            Dim nTimeRunningSeconds As Long = TimeUtil.getElapsedSeconds(timeStarted)
            Dim astrData = New Object() {ControlChars.Tab, nTimeRunningSeconds, 0, nTimeRunningSeconds}
            strUsageStats = String.Format("{1}{0}{2}{0}{3}", astrData)
        Else
            strUsageStats = frmMainSynergy.Instance.getUsageMetricsData()
        End If

        ' Usage is logged under the application's id, whichever branch built the text.
        logMetricData("com.galdalor.pelnevan.synergy.SynergyApp", MetricCode.SynergyExit, MetricSubCode.None, strUsageStats)

        ' Metrics are always logged locally above, but they are posted to the metrics service
        ' only for an authenticated user.
        If LoginUtil.Instance.Authenticated = True Then
            Dim api As SynergyMetricsLog = SynergyMetricsLog.Instance()
            Dim poster As SynergyMetricsPost = New SynergyMetricsPost()
            poster.postData(api, "http://metrics.example/PostMetrics/PostMetrics.ashx")
        End If
    End Sub

    Public Sub startup(ByVal sender As Object, ByVal e As ApplicationServices.StartupEventArgs) Implements bootstrap.ISynergyFramework.startup

    End Sub

    Public Sub startupNextInstance(ByVal sender As Object, ByVal e As ApplicationServices.StartupNextInstanceEventArgs) Implements bootstrap.ISynergyFramework.startupNextInstance
        ' The running instance is brought forward, then the new launch's file arguments are
        ' queued and processed at once.
        e.BringToForeground = True

        ' This is not the first instance; however it may contain additional import queue files -- these need to be added to the import queue
        processCommandLine(e.CommandLine, False)
        frmMainSynergy.Instance.processImportQueueFiles()
    End Sub

    Private Sub processCommandLine(args As ReadOnlyCollection(Of String), bFirstInstance As Boolean)
        Dim strArgLower As String

        For Each arg As String In args
            ' Options match regardless of case because the lowercased copy is compared, while
            ' file names are queued with their original casing taken from arg.
            strArgLower = arg.ToLower()
            If strArgLower = "-devproxyhost" Then
                modCommon.bUseDevProxyHost = True
            ElseIf strArgLower = "-devproxypath" Then
                modCommon.bUseDevProxyPath = True
            ElseIf strArgLower = "-externalcontext" Then
                modCommon.bForceExternalContext = True
            ElseIf strArgLower.StartsWith("-motd.xml=") Then
                ' The value after the ten-character "-motd.xml=" prefix is taken from the
                ' original text, so "-motd.xml=C:\News\M.xml" yields "C:\News\M.xml".
                frmMainSynergy.Instance().motdXml = arg.Substring(10)
            ElseIf strArgLower <> "-dev" And strArgLower <> "-nodev" Then
                ' Assume a filename
                frmMainSynergy.Instance().addFilenameToImportQueue(arg)
            End If
        Next
    End Sub

End Class
