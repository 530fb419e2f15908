Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports GaldaLor.Synergy.Plugin.Interfaces

''' <summary>
''' Stands where the SDS window stands once it has started: its settings (the output folder points
''' below the temp folder), the running plug-in and its host, and one UI thread whose modal dialogs
''' (message boxes, the output dialogs) a timer answers: by title from Answers, else with Cancel.
''' </summary>
Friend Module Host

    Public ReadOnly TempDir As String = Path.Combine(Path.GetTempPath(), "SDS.Tests." & Process.GetCurrentProcess().Id)
    Public ReadOnly Seen As New List(Of String)
    ''' <summary>What each dialog in Seen said (its texts, the buttons' too).</summary>
    Public ReadOnly Said As New List(Of String)
    Public ReadOnly Answers As New Dictionary(Of String, Action(Of Form))
    Public ReadOnly Owner As New TestPluginContext()
    Private uiControl As Control
    Private ReadOnly handled As New HashSet(Of Form)

    Public Sub OnUi(ByVal body As Action)
        If uiControl Is Nothing Then Start()
        Dim err As Exception = Nothing
        Dim ar As IAsyncResult = uiControl.BeginInvoke(Sub()
                                                           Try
                                                               InProgramFolder()
                                                               body()
                                                           Catch ex As Exception
                                                               err = ex
                                                           End Try
                                                       End Sub)
        Xunit.Assert.True(ar.AsyncWaitHandle.WaitOne(120000), "UI thread still busy after 2 minutes; dialogs: " & String.Join(", ", Seen.Zip(Said, Function(t, m) t & If(m = "", "", " (" & m & ")"))))
        If err IsNot Nothing Then ExceptionDispatchInfo.Capture(err).Throw()
    End Sub

    ''' <summary>
    ''' The program's folder holds CalreRix.dll and its plug-in folder; here the runner is the
    ''' program, so CalreRix's My.Application.Info (one per call context) reads CalreRix's folder.
    ''' </summary>
    Public Sub InProgramFolder()
        Dim app As Object = GetType(SDSProject).Assembly.GetType("CalreRix.My.MyProject").GetProperty("Application", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
        GetType(ApplicationServices.ApplicationBase).GetField("m_AssemblyInfo", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(app, New ApplicationServices.AssemblyInfo(GetType(SDSProject).Assembly))
    End Sub

    Private Sub Start()
        Directory.CreateDirectory(TempDir)
        ' Mono's save dialog opens on the desktop folder and cannot leave it when it is missing.
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory))
        SDS_Globals.ASPEN_Settings("OutputPath") = Path.Combine(TempDir, "ASPEN").Replace("/", "\")
        SDS_Globals.ASPEN_Settings("OptionSortCLIOutput") = False
        SDS_Globals.ASPEN_Settings("DeleteCIFSDefaultHomeShare") = False
        SDS_Globals.ASPEN_Settings("OptionCabinetStartOffset") = 0
        SDS_Globals.ASPEN_Settings("OptionAutoSaveProjectIntervals") = 1
        SDS_Globals.ASPEN_Settings("WarningAggregateCapacity") = 80
        SDS_Globals.ASPEN_Settings("DefaultOutputLanguage") = "English"
        SDS_Globals.ASPEN_Settings("OptionSortWordOutput") = False
        SDS_Globals.myPluginOwner = Owner
        Dim ready As New ManualResetEvent(False)
        Dim t As New Thread(Sub()
                                uiControl = New Control()
                                uiControl.CreateControl()
                                Dim tmr As New Windows.Forms.Timer With {.Interval = 100}
                                AddHandler tmr.Tick, Sub()
                                                         For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                                             If f.Modal AndAlso f.Visible AndAlso handled.Add(f) Then
                                                                 Seen.Add(f.Text)
                                                                 Said.Add(Texts(f))
                                                                 InProgramFolder()
                                                                 If Answers.ContainsKey(f.Text) Then Answers(f.Text)(f) Else f.DialogResult = DialogResult.Cancel
                                                             End If
                                                         Next
                                                     End Sub
                                tmr.Start()
                                ready.Set()
                                Application.Run()
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        ready.WaitOne()
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub()
                                                            uiControl.BeginInvoke(New Action(AddressOf Application.ExitThread))
                                                            t.Join(5000)
                                                            Try
                                                                Directory.Delete(TempDir, True)
                                                            Catch
                                                            End Try
                                                        End Sub
    End Sub

    ''' <summary>The texts a dialog shows (a message box's message: Mono's draws it, from its field msgbox_text).</summary>
    Public Function Texts(ByVal c As Control) As String
        Dim all As String = If(TypeOf c Is Form, "", c.Text)
        Dim message As Reflection.FieldInfo = c.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If message IsNot Nothing Then Return CStr(message.GetValue(c))
        For Each child As Control In c.Controls
            all &= " " & Texts(child)
        Next
        Return all.Trim()
    End Function

    ''' <summary>A folder or file below the OutputPath setting.</summary>
    Public Function OutputDir(ByVal ParamArray parts As String()) As String
        Return Path.Combine({CStr(SDS_Globals.ASPEN_Settings("OutputPath")).Replace("\", "/")}.Concat(parts).ToArray())
    End Function

    ''' <summary>Every control under c, depth first.</summary>
    Public Function All(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(All(x)))
    End Function

    ''' <summary>
    ''' The output plug-in named strName, found as the SDS window finds them: the public classes
    ''' implementing OutputPluginInterface in the DLLs of ASPEN_Util.GetPluginDirectory().
    ''' </summary>
    Public Function OutputPlugin(ByVal strName As String) As Plugin_Interface.OutputPluginInterface
        For Each strDll As String In Directory.GetFiles(ASPEN_Util.GetPluginDirectory().Replace("\", "/"), "*.dll")
            For Each t As Type In Reflection.Assembly.LoadFile(strDll).GetTypes()
                If t.IsPublic AndAlso Not t.IsAbstract AndAlso t.GetInterface("OutputPluginInterface") IsNot Nothing Then
                    Dim plugin As Plugin_Interface.OutputPluginInterface = CType(Activator.CreateInstance(t), Plugin_Interface.OutputPluginInterface)
                    If plugin.Name = strName Then Return plugin
                End If
            Next
        Next
        Return Nothing
    End Function

End Module

''' <summary>
''' The SDS plug-in as My Portfolio's node factory reads it (its id, name and version). IPlugin names
''' WPF types, which Mono lacks, so no IPlugin object exists here: SDS_Globals.myPlugin stays
''' Nothing and the designs carry no Project row (the only row DataSet_Fixes reads the plug-in for).
''' </summary>
Public Class TestPlugin
    Public ReadOnly Property Id As String = "com.galdalor.ngs.StorageDesignStudio"
    Public ReadOnly Property Name As String = "Storage Design Studio"
    Public ReadOnly Property Version As New Version(4, 2)
End Class

''' <summary>The host's side for one scenario: it records the metrics the plug-in logs.</summary>
Public Class TestPluginContext
    Implements IPluginContext

    Public ReadOnly Metrics As New List(Of String)

    Public Sub LogMetrics(ByVal pluginMetricSubCode As Integer, ByVal data As String) Implements IPluginContext.LogMetrics
        Metrics.Add(pluginMetricSubCode & " " & data)
    End Sub

    Public Property SerializedPluginState As String Implements IPluginContext.SerializedPluginState
    Public ReadOnly Property PluginSettings As IMaintainPluginSettings Implements IPluginContext.PluginSettings
    Public ReadOnly Property IsFrameworkInDevelopmentMode As Boolean Implements IPluginContext.IsFrameworkInDevelopmentMode
    Public Function IsEntitlementValid(ByVal entitlement As String) As Boolean Implements IPluginContext.IsEntitlementValid
        Return False
    End Function
    Public Sub ReportPluginSavingState(ByVal isPluginReadyForSaving As Boolean) Implements IPluginContext.ReportPluginSavingState
    End Sub
    Public Event Closing As EventHandler(Of PluginClosingEventArgs) Implements IPluginContext.Closing
    Public Event AddSystems As EventHandler(Of PluginShouldAddSystemsEventArgs) Implements IPluginContext.AddSystems
    Public Event SaveState As EventHandler(Of PluginShouldSaveStateEventArgs) Implements IPluginContext.SaveState
    Public Event PluginSavingStateChanged As EventHandler(Of PluginSavingStateEventArgs) Implements IPluginContext.PluginSavingStateChanged
End Class
