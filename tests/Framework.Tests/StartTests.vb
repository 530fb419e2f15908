Imports System.Runtime.InteropServices
Imports com.galdalor.pelnevan.synergy.bootstrap
Imports com.galdalor.pelnevan.synergy.common
Imports Xunit

''' <summary>
''' The program itself (bin/GaldaLor Synergy.exe) run as a process on the test's display. Its
''' windows are found by title and closed as the window manager would (WM_DELETE_WINDOW), through
''' libX11, which Mono's Windows Forms already needs.
''' </summary>
Public Class StartTests

    Private Shared ReadOnly strExe As String = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(GetType(StartTests).Assembly.Location), "../../../../bin/GaldaLor Synergy.exe"))

    Private Shared Function start(ByVal strArgs As String) As Process
        Dim psi As New ProcessStartInfo("mono", """" & strExe & """ " & strArgs) With {.UseShellExecute = False}
        psi.EnvironmentVariables("XDG_CONFIG_HOME") = TempDir
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Return Process.Start(psi)
    End Function

    ''' <summary>
    ''' Records of the program's own metrics log (its data folder lies below TempDir, beside the tests' own).
    ''' </summary>
    Private Shared Function records(ByRef strDataDir As String) As String()()
        Dim strOwn As String = SynergySettings.Instance.DataDirectory
        Dim strFile As String = Directory.GetFiles(TempDir, "SynergyMetrics.dat", SearchOption.AllDirectories).FirstOrDefault(Function(f) Not f.StartsWith(strOwn))
        If strFile Is Nothing Then Return New String()() {}
        strDataDir = Path.GetDirectoryName(strFile)
        Return File.ReadAllLines(strFile).Select(Function(l) l.Split(ControlChars.Tab)).ToArray()
    End Function

    <Fact>
    Public Sub ProgramPassesChecksReachesSignInAndStopsWhenLicenceIsRefused()
        Init()
        Dim strDataDir As String = Nothing
        Using p As Process = start("")
            Assert.True(X11.WaitForWindow("Sign In"), "sign-in dialog")
            ' Runtime and update checks passed, framework loaded: the launch is logged.
            Assert.Equal({"com.galdalor.sepo.synergy.SynergyApp", "1"}, records(strDataDir).Single().Skip(1).Take(2))

            ' A second start hands its command line to the first (Mono's single-instance pipe) and ends.
            Using p2 As Process = start(Path.Combine(TempDir, "x.clv"))
                Assert.True(p2.WaitForExit(60000))
                Assert.Equal(0, p2.ExitCode)
            End Using
            Assert.Single(records(strDataDir))

            X11.Close("Sign In")
            Assert.True(X11.WaitForWindow("Response Invalid"), "licence refusal")
            X11.Close("Response Invalid")
            Assert.True(p.WaitForExit(60000), "program ends")
            Assert.Equal("2", records(strDataDir).Last()(2))
        End Using

        ' A wrong saved password is refused by the sign-in server (record 121) and the dialog asks again.
        Dim ini As New IniFile(Path.Combine(strDataDir, "SynergySettings.ini"))
        ini.WriteBoolean("Authentication", "bSaveCredentials", True)
        ini.WriteString("Authentication", "strUsername", Crypto.Instance.encryptIniValue("alice"))
        ini.WriteString("Authentication", "strPassword", Crypto.Instance.encryptIniValue("wrong"))
        Using p As Process = start("")
            Assert.True(X11.WaitForWindow("Sign In"), "sign-in dialog again")
            Assert.Equal("121", records(strDataDir).Last()(2))
            X11.Close("Sign In")
            Assert.True(X11.WaitForWindow("Response Invalid"), "licence refusal")
            X11.Close("Response Invalid")
            Assert.True(p.WaitForExit(60000), "program ends")
        End Using

        ' Signed in with the saved credentials: the licence server refuses the metrics post.
        ini.WriteString("Authentication", "strPassword", Crypto.Instance.encryptIniValue("synergy"))
        Using p As Process = start("")
            Assert.True(X11.WaitForWindow("Response Invalid"), "licence refusal")
            Dim recs As String()() = records(strDataDir)
            Assert.Contains(recs, Function(r) r(2) = "120" AndAlso r(4).StartsWith("alice,"))
            Assert.Equal({"com.galdalor.sepo.synergy.SynergyApp", "6"}, recs.Last().Skip(1).Take(2))
            X11.Close("Response Invalid")
            Assert.True(p.WaitForExit(60000), "program ends")
            Assert.Equal(0, p.ExitCode)
        End Using
    End Sub

End Class

Friend Module X11
    <DllImport("libX11.so.6")> Private Function XOpenDisplay(ByVal name As IntPtr) As IntPtr
    End Function
    <DllImport("libX11.so.6")> Private Function XDefaultRootWindow(ByVal d As IntPtr) As IntPtr
    End Function
    <DllImport("libX11.so.6")> Private Function XQueryTree(ByVal d As IntPtr, ByVal w As IntPtr, ByRef root As IntPtr, ByRef parent As IntPtr, ByRef children As IntPtr, ByRef n As Integer) As Integer
    End Function
    <DllImport("libX11.so.6")> Private Function XFetchName(ByVal d As IntPtr, ByVal w As IntPtr, ByRef name As IntPtr) As Integer
    End Function
    <DllImport("libX11.so.6")> Private Function XInternAtom(ByVal d As IntPtr, ByVal name As String, ByVal onlyIfExists As Boolean) As IntPtr
    End Function
    <DllImport("libX11.so.6")> Private Function XSendEvent(ByVal d As IntPtr, ByVal w As IntPtr, ByVal propagate As Boolean, ByVal mask As IntPtr, ByVal ev As IntPtr()) As Integer
    End Function
    <DllImport("libX11.so.6")> Private Function XFlush(ByVal d As IntPtr) As Integer
    End Function
    <DllImport("libX11.so.6")> Private Function XFree(ByVal p As IntPtr) As Integer
    End Function

    Private ReadOnly display As IntPtr = XOpenDisplay(IntPtr.Zero)

    ''' <summary>
    ''' The top-level window titled strTitle, or Zero.
    ''' </summary>
    Private Function find(ByVal strTitle As String) As IntPtr
        Dim root, parent, children As IntPtr, n As Integer
        XQueryTree(display, XDefaultRootWindow(display), root, parent, children, n)
        Dim windows(Math.Max(n, 1) - 1) As IntPtr
        If n > 0 Then Marshal.Copy(children, windows, 0, n)
        XFree(children)
        For Each w As IntPtr In windows.Take(n)
            Dim pName As IntPtr
            If XFetchName(display, w, pName) <> 0 AndAlso pName <> IntPtr.Zero Then
                Dim strName As String = Marshal.PtrToStringAnsi(pName)
                XFree(pName)
                If strName = strTitle Then Return w
            End If
        Next
        Return IntPtr.Zero
    End Function

    Public Function WaitForWindow(ByVal strTitle As String) As Boolean
        Dim dtEnd As Date = Date.Now.AddSeconds(90)
        While find(strTitle) = IntPtr.Zero
            If Date.Now > dtEnd Then Return False
            Threading.Thread.Sleep(200)
        End While
        Return True
    End Function

    ''' <summary>
    ''' Sends the window manager's close request (ClientMessage WM_PROTOCOLS / WM_DELETE_WINDOW).
    ''' </summary>
    Public Sub Close(ByVal strTitle As String)
        Dim w As IntPtr = find(strTitle)
        Dim ev(23) As IntPtr ' XEvent: type, serial, send_event, display, window, message_type, format, data
        ev(0) = New IntPtr(33)
        ev(3) = display
        ev(4) = w
        ev(5) = XInternAtom(display, "WM_PROTOCOLS", False)
        ev(6) = New IntPtr(32)
        ev(7) = XInternAtom(display, "WM_DELETE_WINDOW", False)
        XSendEvent(display, w, False, IntPtr.Zero, ev)
        XFlush(display)
    End Sub
End Module
