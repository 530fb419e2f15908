''' <summary>
''' Routes every unhandled error through GlobalExceptionHandler, whether it comes from Windows
''' Forms threads, from the application domain or from a direct call. The handler writes a
''' metric record and then reports the error through SupportUtil.
''' </summary>
Friend Class SynergyExceptionHandler

    'Thread-safe SynergyExceptionHandler singleton implementation
    Private Shared objLock As New Object()
    Private Shared sehInstance As SynergyExceptionHandler = Nothing

    Private Sub New()
    End Sub

    Public Shared ReadOnly Property Instance() As Object
        Get
            SyncLock objLock
                If (sehInstance Is Nothing) Then
                    sehInstance = New SynergyExceptionHandler()
                End If
            End SyncLock
            Return sehInstance
        End Get
    End Property

    'Enable global unhandled exception handling 
    Public Sub enableExceptionHandler()
        'Main thread & non-main thread unhandled exception handler
        RemoveHandler Application.ThreadException, AddressOf OnThreadUnhandledException
        ' Removing before adding keeps exactly one subscription even if enableExceptionHandler
        ' is called more than once.
        AddHandler Application.ThreadException, AddressOf OnThreadUnhandledException
        ' CatchException sends UI-thread exceptions to the ThreadException event. Windows
        ' Forms accepts this call only before its first window exists, which is why Main calls
        ' it before Run.
        Application.SetUnhandledExceptionMode(UnhandledExceptionMode.CatchException)
        RemoveHandler AppDomain.CurrentDomain.UnhandledException, AddressOf OnDomainUnhandledException
        AddHandler AppDomain.CurrentDomain.UnhandledException, AddressOf OnDomainUnhandledException
    End Sub

    Private Sub OnDomainUnhandledException(ByVal sender As Object, ByVal e As UnhandledExceptionEventArgs)
        ' The application domain reports the thrown object as Object, so it is cast to
        ' Exception before it is passed to the shared handler.
        GlobalExceptionHandler(sender, DirectCast(e.ExceptionObject, Exception))
    End Sub

    Private Sub OnThreadUnhandledException(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)
        GlobalExceptionHandler(sender, e.Exception)
    End Sub

    Public Sub GlobalExceptionHandler(ByVal sender As Object, ByVal e As Exception)
        ' In development mode, any sender other than this handler gets e wrapped in a new
        ' ApplicationException, and nothing is logged or shown. A call that passes the handler
        ' itself as sender, as Main does, always logs and reports.
        If bootstrap.BootCommon.Instance.getDevelopmentMode And (Not (sender Is Me)) Then
            'Rethrow the exception in this case and exit the function.  The VS IDE will catch and break here.
            Throw New ApplicationException("Synergy Framework caught an exception.  See the InnerException for details", e)
        End If

        'record the exception in the support tables
        LogExceptionToMetrics(e)

        'Give the user the exception details and allow the user to ignore/fix the error
        'if e is framework derived it might have other useful data attached
        bootstrap.SupportUtil.Instance.HandleException(e, True, True, True)

    End Sub

    ''' <summary>
    ''' Builds one metric record from the exception and sends it only when a framework is
    ''' loaded. Any failure is swallowed, so logging never stops the report that follows.
    ''' </summary>
    Private Sub LogExceptionToMetrics(ByVal e As Exception)
        Try
            ' An exception that was never thrown has no TargetSite, so it produces no record.
            If Not (e Is Nothing) AndAlso Not (e.TargetSite Is Nothing) AndAlso Not (e.TargetSite.Module Is Nothing) AndAlso Not (e.TargetSite.Module.Assembly Is Nothing) Then
                Dim scInstance As SynergyController = SynergyController.Instance
                Dim sfFramework As bootstrap.ISynergyFramework = bootstrap.FrameworkUtil.Instance.Framework

                If (Not sfFramework Is Nothing) Then
                    Dim strAssemblyInfo As String = e.TargetSite.Module.Assembly.FullName
                    ' URL-encoding turns tabs and line breaks in the message and stack trace
                    ' into percent codes, so the tab separators below stay unambiguous.
                    Dim strMessage As String = System.Web.HttpUtility.UrlEncode(e.Message)
                    Dim strStackTrace As String = System.Web.HttpUtility.UrlEncode(bootstrap.SupportUtil.Instance.EnhancedStackTrace(e))
                    Dim parts As Object() = New Object(3) {ControlChars.Tab, strAssemblyInfo, strMessage, strStackTrace}
                    ' New Object(3) holds four items, with the tab first, so placeholder 0 is
                    ' the separator. For example, assembly A, message M and trace T give A,
                    ' tab, M, tab, T.
                    Dim strCycleData As String = String.Format("{1}{0}{2}{0}{3}", parts)
                    sfFramework.logMetricData(bootstrap.BootStrapIds.ID_SYNERGY_APP, bootstrap.BootStrapIds.ID_UNHANDLED_EXCEPTION, 0, strCycleData)
                End If
            End If
        Catch ex As Exception
            'Do nothing
        End Try
    End Sub
End Class
