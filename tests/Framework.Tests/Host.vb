Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports com.galdalor.pelnevan.synergy
Imports com.galdalor.pelnevan.synergy.common
Imports com.galdalor.pelnevan.synergy.framework
Imports com.galdalor.pelnevan.synergy.pluginAPI

''' <summary>
''' What the test process needs to stand where the program stands after start-up: its own settings
''' folder, the framework the loader would have found, the plug-ins of the test folder, and one UI
''' thread for all forms. Modal dialogs are answered by a timer on that thread (see Dialogs).
''' </summary>
Friend Module Host

    Public ReadOnly TempDir As String = Path.Combine(Path.GetTempPath(), "Framework.Tests." & Process.GetCurrentProcess().Id)
    Private uiControl As Control
    Private ReadOnly objLock As New Object

    ''' <summary>
    ''' Runs body on the UI thread (started on first use) and rethrows what it throws.
    ''' </summary>
    Public Sub OnUi(ByVal body As Action)
        SyncLock objLock
            If uiControl Is Nothing Then
                Init()
                Dim ready As New ManualResetEvent(False)
                Dim t As New Thread(Sub()
                                        uiControl = New Control()
                                        uiControl.CreateControl()
                                        Dialogs.Start()
                                        ready.Set()
                                        Application.Run()
                                    End Sub)
                t.IsBackground = True
                t.SetApartmentState(ApartmentState.STA)
                t.Start()
                ready.WaitOne()
                ' Mono ends a run with exit code 1 now and then while this thread still pumps: end it first.
                AddHandler AppDomain.CurrentDomain.ProcessExit, Sub()
                                                                    uiControl.BeginInvoke(New Action(AddressOf Application.ExitThread))
                                                                    t.Join(5000)
                                                                End Sub
            End If
        End SyncLock
        Dim err As Exception = Nothing
        Dim ar As IAsyncResult = uiControl.BeginInvoke(Sub()
                                                           Try
                                                               body()
                                                           Catch ex As Exception
                                                               err = ex
                                                           End Try
                                                       End Sub)
        ' A dialog nobody can close keeps the UI thread; fail instead of hanging the run.
        Xunit.Assert.True(ar.AsyncWaitHandle.WaitOne(120000), "UI thread still busy after 2 minutes; dialogs: " & String.Join(", ", Dialogs.Seen))
        If err IsNot Nothing Then ExceptionDispatchInfo.Capture(err).Throw()
    End Sub

    Private bInit As Boolean = False

    Public Sub Init()
        SyncLock objLock
            If Not bInit Then
                bInit = True
                ' Settings, metrics and credentials keys go below TempDir (XDG_CONFIG_HOME is read on each use).
                Directory.CreateDirectory(TempDir)
                ' Mono's user certificate stores (which trust the stand-in servers) move along.
                Dim strMono As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), ".mono")
                For Each strFile As String In {"certs", "new-certs"}.Where(Function(d) Directory.Exists(Path.Combine(strMono, d))).SelectMany(Function(d) Directory.GetFiles(Path.Combine(strMono, d), "*", SearchOption.AllDirectories))
                    Dim strCopy As String = Path.Combine(TempDir, ".mono", strFile.Substring(strMono.Length + 1))
                    Directory.CreateDirectory(Path.GetDirectoryName(strCopy))
                    File.Copy(strFile, strCopy)
                Next
                Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", TempDir)
                For Each strOld As String In Directory.GetDirectories(Path.GetTempPath(), "Framework.Tests.*")
                    If Not Process.GetProcesses().Any(Function(p) strOld.EndsWith("." & p.Id)) Then Directory.Delete(strOld, True)
                Next
                ' The loader finds SynergyFramework.dll beside the program; here the runner is the program.
                Member(bootstrap.FrameworkUtil.Instance, "framework") = New SynergyFramework()
                ' The plug-in manager scans the application folder once: let it scan this test's folder.
                Dim setup As AppDomainSetup = Member(AppDomain.CurrentDomain, "SetupInformationNoCopy")
                Dim strBase As String = setup.ApplicationBase
                setup.ApplicationBase = Path.GetDirectoryName(GetType(Host).Assembly.Location)
                SynergyPluginManager.getInstance()
                setup.ApplicationBase = strBase
            End If
        End SyncLock
    End Sub

    ''' <summary>
    ''' A non-public field or property of obj (designer controls and flags are Friend).
    ''' </summary>
    Public Property Member(ByVal obj As Object, ByVal strName As String) As Object
        Get
            Dim f As FieldInfo = Nothing, p As PropertyInfo = Nothing
            find(obj, strName, f, p)
            Return If(p IsNot Nothing, p.GetValue(obj), f.GetValue(obj))
        End Get
        Set(ByVal value As Object)
            Dim f As FieldInfo = Nothing, p As PropertyInfo = Nothing
            find(obj, strName, f, p)
            If p IsNot Nothing Then p.SetValue(obj, value) Else f.SetValue(obj, value)
        End Set
    End Property

    Private Sub find(ByVal obj As Object, ByVal strName As String, ByRef f As FieldInfo, ByRef p As PropertyInfo)
        Const flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
        Dim t As Type = obj.GetType()
        While t IsNot Nothing
            p = t.GetProperty(strName, flags)
            f = t.GetField(strName, flags)
            If p IsNot Nothing OrElse f IsNot Nothing Then Return
            t = t.BaseType
        End While
        Throw New MissingMemberException(obj.GetType().Name, strName)
    End Sub

    Public Function Invoke(ByVal obj As Object, ByVal strMethod As String, ParamArray args As Object()) As Object
        Return obj.GetType().GetMethod(strMethod, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(obj, args)
    End Function

    Public Sub ClickMenu(ByVal frm As Form, ByVal strItem As String)
        CType(Member(frm, strItem), ToolStripItem).PerformClick()
    End Sub

    Public Function LoaderObject(ByVal strClass As String) As Object
        Return Type.GetType("com.galdalor.pelnevan.synergy.loader." & strClass & ", GaldaLor Synergy").GetProperty("Instance").GetValue(Nothing)
    End Function

    ''' <summary>
    ''' Records of SynergyMetrics.dat: time, id, code, sub-code, data.
    ''' </summary>
    Public Function MetricRecords() As String()()
        Dim strFile As String = metrics.SynergyMetricsLog.Instance.FileName
        If Not File.Exists(strFile) Then Return New String()() {}
        Return File.ReadAllLines(strFile).Select(Function(l) l.Split(ControlChars.Tab)).ToArray()
    End Function

    Private bMainOpen As Boolean = False

    ''' <summary>
    ''' The entitlements the signed-in user holds when the main window opens; a plug-in's tests add theirs first.
    ''' </summary>
    Public ReadOnly Entitlements As New List(Of String) From {"synergy_base"}

    ''' <summary>
    ''' Opens the main window as it opens once the licence gate has passed: activation valid and the
    ''' base entitlement granted. Only test code puts that state in place.
    ''' </summary>
    Public Function OpenMainWindow() As frmMainSynergy
        Dim frm As frmMainSynergy = frmMainSynergy.Instance
        If Not bMainOpen Then
            bMainOpen = True
            LoginUtil.Instance.setUserTypeAndEntitlements("Employee", Entitlements)
            Member(frm, "bValidActivation") = True
            SynergySettings.Instance.setValue("MyPortfolio", "MyPortfolioDefault", Path.Combine(TempDir, "Default.clv"))
            frm.Show()
            Xunit.Assert.True(Member(frm, "bShown"), "main window shown (Mono raises Shown inside Show)")
        End If
        Return frm
    End Function

End Module

''' <summary>
''' Answers every modal dialog on the UI thread: by title from Answers, else Cancel. Seen keeps the
''' titles in order.
''' </summary>
Friend Module Dialogs
    Public ReadOnly Seen As New List(Of String)
    Public ReadOnly Answers As New Dictionary(Of String, Action(Of Form))
    Private ReadOnly handled As New HashSet(Of Form)

    Public Sub Answer(ByVal strTitle As String, ByVal result As DialogResult)
        Answers(strTitle) = Sub(f) f.DialogResult = result
    End Sub

    Public Sub Start()
        Dim tmr As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler tmr.Tick, Sub()
                                 For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                     If f.Modal AndAlso f.Visible AndAlso handled.Add(f) Then
                                         Seen.Add(f.Text)
                                         If Answers.ContainsKey(f.Text) Then Answers(f.Text)(f) Else f.DialogResult = DialogResult.Cancel
                                     End If
                                 Next
                             End Sub
        tmr.Start()
    End Sub
End Module
