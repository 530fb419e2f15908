''' <summary>
''' RunInstaller(True) makes setup tools discover this class and call its Install and Uninstall
''' overrides.
''' </summary>
<System.ComponentModel.RunInstaller(True)> Public Class SDSInstaller
    Inherits System.Configuration.Install.Installer

    ''' <summary>
    ''' Used only as the title of the error message boxes.
    ''' </summary>
    Const EVENTSOURCE_NAME = "Storage Design Studio installer"

    ''' <summary>
    ''' Uninstall entry of the companion application; its InstallLocation value decides where plugin
    ''' files go.
    ''' </summary>
    Const SYNERGYREGISTRY_KEY = "SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\{85769104-35D8-4806-95EE-311304E621AD}"

    ''' <summary>
    ''' These seven file names are copied by Install and deleted by Uninstall; a file added to one
    ''' list must be added to the other.
    ''' </summary>
    Const SDS_DLL = "DortaFen.dll"
    Const ASPENUTIL_DLL = "CalreRix.dll"
    Const OUTPUTPLUGININTERFACE_DLL = "OutputPluginInterface.dll"
    Const PLUGIN_CLI_DLL = "Plugin_Output_CLI.dll"
    Const PLUGIN_WORD_DLL = "Plugin_Output_Word.dll"
    Const PLUGIN_VISIO_DLL = "Plugin_Output_Visio.dll"
    Const ERRORENGING_DLL = "ErrorCheckEngine.dll"

    ''' <summary>
    ''' Stays empty when the registry entry is absent, and then Install and Uninstall do nothing
    ''' beyond the base class.
    ''' </summary>
    Private synergyInstallLocation As String = String.Empty

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'Installer overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
    End Sub

    ''' <summary>
    ''' Reads the location once at construction, so both Install and Uninstall use the folder found
    ''' when the installer object was created.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

        'Add initialization code after the call to InitializeComponent
        Dim key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(SYNERGYREGISTRY_KEY, False)
        If Not key Is Nothing Then
            synergyInstallLocation = key.GetValue("InstallLocation", String.Empty)
            key.Close()
        End If
        If synergyInstallLocation.Length > 0 Then
            ' For an InstallLocation value D the target becomes D\plugins\aspen.
            synergyInstallLocation = String.Concat(synergyInstallLocation, "\plugins\aspen")
        End If
    End Sub

    Public Overrides Sub Install(ByVal stateSaver As System.Collections.IDictionary)

        Try
            ' Base work runs first so the state dictionary is recorded before any files are
            ' touched.
            MyBase.Install(stateSaver)
            If synergyInstallLocation.Length > 0 Then
                'Write needed plugin files into correct install location
                If Not System.IO.Directory.Exists(synergyInstallLocation) Then System.IO.Directory.CreateDirectory(synergyInstallLocation)

                ' Source files are taken from the directory My.Application.Info reports, so all
                ' seven files must sit there.
                Dim SourcePath = My.Application.Info.DirectoryPath

                ' The True argument overwrites existing copies, so reinstalling replaces older
                ' plugin files.
                System.IO.File.Copy(String.Concat(SourcePath, "\", ASPENUTIL_DLL), String.Concat(synergyInstallLocation, "\", ASPENUTIL_DLL), True)
                System.IO.File.Copy(String.Concat(SourcePath, "\", ERRORENGING_DLL), String.Concat(synergyInstallLocation, "\", ERRORENGING_DLL), True)
                System.IO.File.Copy(String.Concat(SourcePath, "\", PLUGIN_CLI_DLL), String.Concat(synergyInstallLocation, "\", PLUGIN_CLI_DLL), True)
                System.IO.File.Copy(String.Concat(SourcePath, "\", PLUGIN_VISIO_DLL), String.Concat(synergyInstallLocation, "\", PLUGIN_VISIO_DLL), True)
                System.IO.File.Copy(String.Concat(SourcePath, "\", PLUGIN_WORD_DLL), String.Concat(synergyInstallLocation, "\", PLUGIN_WORD_DLL), True)
                System.IO.File.Copy(String.Concat(SourcePath, "\", OUTPUTPLUGININTERFACE_DLL), String.Concat(synergyInstallLocation, "\", OUTPUTPLUGININTERFACE_DLL), True)
                System.IO.File.Copy(String.Concat(SourcePath, "\", SDS_DLL), String.Concat(synergyInstallLocation, "\", SDS_DLL), True)

            End If
        Catch ex As Exception
            ' The error is shown and swallowed, so the installation is not rolled back and files
            ' already copied stay in place.
            MsgBox("Error performing installer tasks-" & ex.ToString, MsgBoxStyle.Exclamation, EVENTSOURCE_NAME)
        End Try

    End Sub

    Public Overrides Sub Uninstall(ByVal savedState As System.Collections.IDictionary)
        'Uninstall all plugin files
        Try
            MyBase.Uninstall(savedState)
            If synergyInstallLocation.Length > 0 Then
                ' File.Delete does not throw for a missing file, so partly installed sets are
                ' removed without error; the plugin folder itself is left.
                System.IO.File.Delete(String.Concat(synergyInstallLocation, "\", ASPENUTIL_DLL))
                System.IO.File.Delete(String.Concat(synergyInstallLocation, "\", ERRORENGING_DLL))
                System.IO.File.Delete(String.Concat(synergyInstallLocation, "\", PLUGIN_CLI_DLL))
                System.IO.File.Delete(String.Concat(synergyInstallLocation, "\", PLUGIN_VISIO_DLL))
                System.IO.File.Delete(String.Concat(synergyInstallLocation, "\", PLUGIN_WORD_DLL))
                System.IO.File.Delete(String.Concat(synergyInstallLocation, "\", OUTPUTPLUGININTERFACE_DLL))
                System.IO.File.Delete(String.Concat(synergyInstallLocation, "\", SDS_DLL))
            End If
        Catch ex As Exception
            ' As in Install, failures are only reported and do not stop the uninstall.
            MsgBox("Error performing uninstaller tasks-" & ex.ToString, MsgBoxStyle.Exclamation, EVENTSOURCE_NAME)
        End Try

    End Sub

End Class
