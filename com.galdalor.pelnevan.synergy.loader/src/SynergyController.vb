''' <summary>
''' Drives the application lifetime through the Windows Forms application model: Run calls
''' OnInitialize, then raises Startup, then builds the main form, and each step hands off to the
''' framework object held by FrameworkUtil.
''' </summary>
Friend Class SynergyController
    Inherits Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase

    'Thread-safe SynergyController singleton implementation
    Private Shared objLock As New Object()
    ''' <summary>
    ''' Created on the first read of Instance and reused after that, so every caller shares the
    ''' one controller that Main calls Run on.
    ''' </summary>
    Private Shared scInstance As SynergyController = Nothing

    ''' <summary>
    ''' Private, so Instance is the only way to get a controller. With IsSingleInstance set, a
    ''' second launch passes its arguments to the running process, which raises
    ''' StartupNextInstance, and the second process then exits.
    ''' </summary>
    Private Sub New()
        'Allow only one instance of the Framework to be running at any given time
        Me.IsSingleInstance = True
    End Sub

    ''' <summary>
    ''' Typed as Object, so callers reach Run and other members through late binding. The lock
    ''' lets only one thread create the controller when several read Instance for the first time
    ''' together.
    ''' </summary>
    Public Shared ReadOnly Property Instance() As Object
        Get
            SyncLock objLock
                If (scInstance Is Nothing) Then
                    scInstance = New SynergyController()
                End If
            End SyncLock
            Return scInstance
        End Get
    End Property

    ''' <summary>
    ''' The main form comes from the loaded framework; when FrameworkUtil has no framework,
    ''' MainForm is left unset.
    ''' </summary>
    Protected Overrides Sub OnCreateMainForm()
        Dim sfFramework As bootstrap.ISynergyFramework
        sfFramework = bootstrap.FrameworkUtil.Instance.Framework
        If (Not sfFramework Is Nothing) Then
            Me.MainForm = sfFramework.createMainForm()
        End If
    End Sub

    Protected Overrides Sub OnCreateSplashScreen()
        ' Leaves SplashScreen unset, so no splash window is shown.
        Me.SplashScreen = Nothing
    End Sub

    ''' <summary>
    ''' Returning False makes Run end without raising Startup or creating the main form. The
    ''' update dialog decides: No stops the launch, and any other result logs a launch record
    ''' and forwards the arguments to the framework. Any exception also stops the launch.
    ''' </summary>
    Protected Overrides Function OnInitialize(ByVal commandLineArgs As System.Collections.ObjectModel.ReadOnlyCollection(Of String)) As Boolean
        Try
            MyBase.OnInitialize(commandLineArgs)

            'Let's check if we need to update!
            bootstrap.SupportUtil.Initialize()
            'Only check for automatic updates if Synergy is in release mode
            Dim blnDevMode As Boolean = bootstrap.BootCommon.Instance.getDevelopmentMode()
            Dim frmCfu As New bootstrap.frmCheckForUpdates(True, blnDevMode)
            Dim drUpdateResult As DialogResult = frmCfu.ShowDialog()
            frmCfu.Dispose()

            If (drUpdateResult = DialogResult.No) Then
                'We are not starting Synergy (exit it)
                Return False
            Else
                Dim sfFramework As bootstrap.ISynergyFramework = bootstrap.FrameworkUtil.Instance.Framework

                Dim strVersion As String
                strVersion = bootstrap.AssemblyUtil.Instance.getSynergyFrameworkVersion().ToString
                ' Records the launch with the framework version under this metric name and the
                ' value 1. SynergyExceptionHandler uses the same name with 8 and tab-separated
                ' error details.
                sfFramework.logMetricData(bootstrap.BootStrapIds.ID_SYNERGY_APP, bootstrap.BootStrapIds.ID_METRIC_SYNERGY_START, 0, strVersion)

                'What we thought was not going to update actually do update, let's bubble the call to initialize up
                sfFramework.onInitialize(commandLineArgs)
            End If
        Catch ex As Exception
            ' The sender here is the controller, so in development mode GlobalExceptionHandler
            ' throws, and the exception leaves OnInitialize before Return False.
            SynergyExceptionHandler.Instance.GlobalExceptionHandler(Me, ex)
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Raised only after OnInitialize returns True and before the main form is created.
    ''' </summary>
    Private Sub SynergyController_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
        Dim sfFramework As bootstrap.ISynergyFramework
        sfFramework = bootstrap.FrameworkUtil.Instance.Framework
        'Bubbles up the event, more to extend the Synergy framework
        If (Not sfFramework Is Nothing) Then
            sfFramework.startup(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Runs in the first process when another launch is tried, carrying that launch's command
    ''' line to the framework.
    ''' </summary>
    Private Sub SynergyController_StartupNextInstance(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance
        Dim sfFramework As bootstrap.ISynergyFramework
        sfFramework = bootstrap.FrameworkUtil.Instance.Framework
        'Bubbles up the event, more to extend the Synergy framework
        If (Not sfFramework Is Nothing) Then
            sfFramework.startupNextInstance(sender, e)
        End If
    End Sub

    Private Sub SynergyController_Shutdown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shutdown
        Dim sfFramework As bootstrap.ISynergyFramework
        sfFramework = bootstrap.FrameworkUtil.Instance.Framework
        'Bubbles up the event, more to extend the Synergy framework
        If (Not sfFramework Is Nothing) Then
            sfFramework.shutdown(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' The sender is not the exception handler, so in development mode GlobalExceptionHandler
    ''' throws an ApplicationException instead of logging and reporting.
    ''' </summary>
    Private Sub SynergyController_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
        'Global unhandled exception handler; create a log and alert the user.
        'This exception handler catches exceptions in the main application thread which the main thread 
        'exception handlers (see bootstrap.frmSERVICES) miss.  In this state, Synergy is inert and will not
        'produce the functionality that the user – and developer – intended.
        SynergyExceptionHandler.Instance.GlobalExceptionHandler(sender, e.Exception)
        'Once the user acknowledged the error, quit Synergy as it may be in an unstable state.
        e.ExitApplication = True
    End Sub

    Private Sub SynergyController_NetworkAvailabilityChanged(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.Devices.NetworkAvailableEventArgs) Handles Me.NetworkAvailabilityChanged
    End Sub

End Class
