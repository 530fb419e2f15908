Friend Module modMain

    ''' <summary>
    ''' If the runtime check fails, nothing else runs, not even the single-instance check inside
    ''' Run.
    ''' </summary>
    Public Sub Main(ByVal args As String())
        'Make sure the framework being loaded can run
        If (CheckForRuntimeRequirements() = False) Then Return

        'Change default behavior "to have a connection to remote sites always use 100-continue"
        '100-expectation creates a bunch of complications that the Synergy client can handle better:
        '      May require to authenticate users
        '      May require to ignore certificates
        System.Net.ServicePointManager.Expect100Continue = False

        If bootstrap.BootCommon.Instance.getDevelopmentMode Then
            '' Running in debug mode; disable application level global error handlers 
            ' so the VS IDE can break on any unhandled exception in the application 
            ' thread, not just errors in the user modules.  
            ' Ignore the handlers; fly bare-butted through the application code
            SynergyController.Instance.Run(args)
        Else
            '' Running in release mode; enable application level global error handlers 
            ' to provide a safety net in case of a failure in the Framework.
            ' Enable global unhandled excption handlers to trap exceptions in the  
            ' application thread beyond those attributed to the user modules.
            SynergyExceptionHandler.Instance.enableExceptionHandler()
            Try
                SynergyController.Instance.Run(args)
            Catch ex As Exception
                ' The handler passes itself as sender, so GlobalExceptionHandler always logs and
                ' reports this error rather than rethrowing it.
                SynergyExceptionHandler.Instance.GlobalExceptionHandler(SynergyExceptionHandler.Instance, ex)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Returns True only when all three files exist in the runtime folder under the registry's
    ''' InstallRoot. On failure it shows an error dialog and then returns False.
    ''' </summary>
    Public Function CheckForRuntimeRequirements() As Boolean
        Dim fSuccess As Boolean = False

        Try
            ' Used both as a registry subkey name and as the folder name joined under InstallRoot.
            Dim sRuntimeVersion = "v4.0.30319"
            'make sure we can find these runtime files, .netFx  A brute force approach 
            ' mscorrc.dll and System.Design.dll are .Net v2.0, ..., v4.0 and .Net 2.0+ *WinFx* (v3.0 and higher)
            Dim sSysFiles() As String = New String() {"mscorrc.dll", "System.Design.dll", "System.Web.dll"}
            Dim file As String
            Dim cPass As Integer = 0
            Using rkRuntimeVersion As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(String.Format("Software\Microsoft\.NETFramework\{0}", sRuntimeVersion))
            ' If this key is missing, rkFw is Nothing and the next line throws, so the catch
            ' leaves fSuccess False.
            Using rkFw As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Microsoft\.NETFramework")
            Dim sFwPath As String = CStr(rkFw.GetValue("InstallRoot"))
            For Each file In sSysFiles
                Dim sSystemFile As String = IO.Path.Combine(sFwPath, sRuntimeVersion, file)
                If (IO.File.Exists(sSystemFile) = False) Then
                    ' The first missing file stops the loop. For example, if System.Design.dll is
                    ' absent, cPass stays at 1, which is not 3, so the check fails.
                    Exit For
                Else
                    cPass += 1
                End If
            Next file
            End Using
            End Using
            fSuccess = (cPass = sSysFiles.Length)
        Catch ex As Exception
        End Try

        If (fSuccess = False) Then
            Dim sError As String
            sError = String.Format("An error occurred while loading GaldaLor Synergy.{0}{0}Microsoft .NET Framework 4 (Full) was not found.{0}{0}Please install Microsoft .NET Framework 4 (Full), then try running GaldaLor Synergy again.{0}{0}If the problem persists, please contact GaldaLor Synergy Customer Support.", vbCrLf)
            System.Windows.Forms.MessageBox.Show(sError, "GaldaLor Synergy", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        Return fSuccess
    End Function

End Module
