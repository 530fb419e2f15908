Imports com.galdalor.pelnevan.synergy.common
Imports com.galdalor.pelnevan.synergy.pluginAPI

Imports com.galdalor.pelnevan.synergy.metrics

Imports System.IO
Imports System.Web

' Plugins can call this interface to interact with the framework
Public Class SynergyPluginOwner
    Implements com.galdalor.pelnevan.synergy.pluginAPI.ISynergyPluginManager
    Implements com.galdalor.pelnevan.synergy.pluginAPI.ISynergyPluginOwner

    ' Resource file name
    Const strPluginSettingsBaseName As String = "PluginSettings.ini"
    ''' <summary>
    ''' Resolved once, when the class is first used, so SynergySettings.Instance must already be
    ''' able to report its DataDirectory by then. Every plugin-setting read and write uses this
    ''' full path, while the bare base name is looked up relative to the current working
    ''' directory.
    ''' </summary>
    Private Shared ReadOnly strPluginSettingsFileName As String = Path.Combine(SynergySettings.Instance.DataDirectory, strPluginSettingsBaseName)

    ' synergy system settings from which to draw data
    Private synSettings As SynergySettings

    ' plugin system settings from which to draw un-typed key/value pair
    Private iniPlugins As IniFile

    ' singleton object
    Private Shared instance As SynergyPluginOwner = Nothing
    ' synchronization object used in getting singleton instance of this object
    Private Shared objLock As Object = New Object

    ''' <summary>
    ''' getInstance - retrieves the SynergyPluginOwner object for this context
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>This object is a singleton. The first call to this function will create the object so that it is available 
    ''' for future calls (only from the same context) </remarks>
    Public Overloads Shared Function getInstance() As SynergyPluginOwner
        ' Every call takes the lock, so two threads asking at the same moment can never both
        ' see Nothing and build two owners. Later calls just return the stored object.
        SyncLock objLock
            ' If the object was not created yet, then create it now
            If instance Is Nothing Then
                ' Construction runs Init, so the settings file has already been migrated and
                ' opened before the first caller receives the instance.
                instance = New SynergyPluginOwner()
            End If
        End SyncLock

        Return instance
    End Function

    ''' <summary>
    ''' SynergyPluginOwner - private Constructor (to force singleton requirements)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub New()
        ' Application-wide settings serve the plugin-less and section-based lookups, while
        ' plugin-specific keys live in iniPlugins.
        synSettings = SynergySettings.Instance

        iniPlugins = Nothing

        Init()
    End Sub

    ''' <summary>
    ''' Init - migrates and loads the plugin settings.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Init()
        ' Migration must come first because IniFile is opened on the data-directory path. A
        ' file still sitting in the working directory has to be copied there before it can be
        ' read.
        MigratePluginSettings()
        iniPlugins = New IniFile(strPluginSettingsFileName)
    End Sub

    ''' <summary>
    ''' Moves a settings file from the working directory into the data directory in two guarded
    ''' steps, swallowing any IO error in each. If only the old file exists, it is copied and
    ''' then deleted. If both exist, the data-directory file is kept and the old one is deleted
    ''' without merging. If the copy fails, the old file stays, because the delete step runs
    ''' only when the new file exists.
    ''' </summary>
    Private Sub MigratePluginSettings()
        ' The copy is tried only when the target is absent, and overwrite is False, so an
        ' existing data-directory file is never replaced.
        If Not File.Exists(strPluginSettingsFileName) Then
            If File.Exists(strPluginSettingsBaseName) Then
                Try
                    ' Copy the file from the synergy base directory
                    File.Copy(strPluginSettingsBaseName, strPluginSettingsFileName, False)
                Catch
                End Try
            End If
        End If

        ' Checked after the copy so that the old file is removed only once a data-directory
        ' copy is known to exist, and the settings are never left with no file at all.
        If File.Exists(strPluginSettingsBaseName) Then
            If File.Exists(strPluginSettingsFileName) Then
                Try
                    ' Delete the file from the synergy base directory
                    File.Delete(strPluginSettingsBaseName)
                Catch
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' showForm - Tells the framework to show the specified form - do not create the form only display it - 
    ''' iff it is an embeded control that is hosted on a form created and managed by the platform.
    ''' </summary>
    '''<remarks>This allows a plugin to show any panels that it has registered without concern as to which panel is actually being displayed.</remarks>
    Public Overloads Sub showForm(theForm As System.Windows.Forms.Form) Implements pluginAPI.ISynergyPluginOwner.showForm
        ' The form is handed to the main window as it is; this class never creates it.
        frmMainSynergy.Instance.ShowForm(theForm)
    End Sub

    Public Overloads Sub copyDataToMyPortfolio(ByVal data As MyPortfolioDataRootNode) Implements pluginAPI.ISynergyPluginOwner.copyDataToMyPortfolio
        ' Shorthand overloads that forward to the three-argument version with no parent
        ' location and FIXEDFORMAT behaviour.
        copyDataToMyPortfolio(data, Nothing, ISynergyPluginOwner.CopyBehavior.FIXEDFORMAT)
    End Sub

    Public Overloads Sub copyDataToMyPortfolio(ByVal data As MyPortfolioDataRootNode, parent As MyPortfolioLocation) Implements pluginAPI.ISynergyPluginOwner.copyDataToMyPortfolio
        copyDataToMyPortfolio(data, parent, ISynergyPluginOwner.CopyBehavior.FIXEDFORMAT)
    End Sub

    Public Overloads Sub copyDataToMyPortfolio(ByVal data As MyPortfolioDataRootNode, parent As MyPortfolioLocation, behavior As ISynergyPluginOwner.CopyBehavior) Implements pluginAPI.ISynergyPluginOwner.copyDataToMyPortfolio
        Dim bSuccess As Boolean = False
        ' My Portfolio is brought forward before the check, so the user sees it even when no
        ' project is open and the message box follows.
        frmMainSynergy.Instance.ShowMyPortfolio(Nothing)
        ' A project count of zero means nothing can receive the data: the user is told, and
        ' nothing is logged.
        If modCommon.CounterProject > 0 Then
            ' A usage record is written only when the projects form reports that it accepted
            ' the data. The plugin id and version come from the data's Specifications, not
            ' from a plugin object.
            If frmProjects.Instance.receivePluginData(data, parent, behavior) Then
                com.galdalor.pelnevan.synergy.metrics.SynergyMetricsLog.logData(data.Specifications.PluginID,
                                                                          MetricCode.PluginDataSaved,
                                                                          MetricSubCode.None,
                                                                          data.Specifications.PluginVersion)
            End If
        Else
            MsgBox("My Portfolio is currently not open.")
        End If
    End Sub

    ''' <summary>
    ''' getProfileString - gets the value for the specified key (strKey) the section for this plugin. If there is no plugin
    ''' object passed -- in other words, if plugin = Null -- the value comes from the public section of the system settings
    ''' </summary>
    ''' <param name="plugin">abstract interface to this plugin object instance</param>
    ''' <param name="strKey">key string</param>
    ''' <param name="strDefault">default setting</param>
    ''' <returns>value for specified key and section</returns>
    ''' <remarks>If there is no plugin then get the current setting (from synSettings)</remarks>
    Public Function getProfileString(ByVal plugin As ISynergyPlugin, ByVal strKey As String, ByVal strDefault As String) As String Implements pluginAPI.ISynergyPluginManager.getProfileString
        Dim strReturn As String = Nothing

        ' There are two separate stores. With a plugin, the key is read from
        ' PluginSettings.ini under a section named by the plugin's id. Without one, it comes
        ' from the Public section of the application settings and never from the ini file.
        If plugin IsNot Nothing Then
            strReturn = iniPlugins.GetString(plugin.getPluginId(), strKey, strDefault)
        Else
            ' The string argument selects the section-based overload below, which reads
            ' synSettings rather than iniPlugins.
            strReturn = getProfileString("Public", strKey, strDefault)
        End If

        Return strReturn
    End Function

    Public Function getProfileString(ByVal strSection As String, ByVal strKey As String, ByVal strDefault As String) As String Implements pluginAPI.ISynergyPluginOwner.getProfileString
        ' getValue returns an object that CStr turns into text, and the caller's default is
        ' handed on to getValue unchanged.
        Return CStr(synSettings.getValue(strSection, strKey, strDefault))
    End Function

    ''' <summary>
    ''' getProfileInteger - gets the value for the specified key (strKey) the section for this plugin. If there is no plugin
    ''' the value comes from the public section of the system settings
    ''' </summary>
    ''' <param name="plugin">abstract interface to this plugin object instance</param>
    ''' <param name="strKey">key string</param>
    ''' <param name="nDefault">default setting</param>
    ''' <returns>value for specified key in our section</returns>
    ''' <remarks></remarks>
    Public Function getProfileInteger(ByVal plugin As ISynergyPlugin, ByVal strKey As String, ByVal nDefault As Integer) As Integer Implements pluginAPI.ISynergyPluginManager.getProfileInteger
        Dim nReturn As Integer = -1

        If plugin IsNot Nothing Then
            ' Same split as getProfileString: the plugin's id names the ini section, and
            ' nDefault is handed to IniFile for that lookup.
            nReturn = iniPlugins.GetInteger(plugin.getPluginId(), strKey, nDefault)
        Else
            ' The Public value is converted with CInt, so a stored "42" gives 42, while text
            ' that is not a number makes CInt throw InvalidCastException.
            nReturn = CInt(synSettings.getValue("Public", strKey, nDefault))
        End If

        Return nReturn
    End Function

    ''' <summary>
    ''' getProfileBoolean - gets the value for the specified key (strKey) the section for this plugin. If there is no plugin
    ''' the value comes from the public section of the system settings
    ''' </summary>
    ''' <param name="plugin">abstract interface to this plugin object instance</param>
    ''' <param name="strKey">key string</param>
    ''' <param name="bDefault">default setting</param>
    ''' <returns>value for specified key in our section</returns>
    ''' <remarks></remarks>
    Public Function getProfileBoolean(ByVal plugin As ISynergyPlugin, ByVal strKey As String, ByVal bDefault As Boolean) As Boolean Implements pluginAPI.ISynergyPluginManager.getProfileBoolean
        Dim bReturn As Boolean = False

        If plugin IsNot Nothing Then
            bReturn = iniPlugins.GetBoolean(plugin.getPluginId(), strKey, bDefault)
        Else
            ' CBool accepts numeric text as well as "True" and "False", so a stored "0" gives
            ' False and "1" gives True.
            bReturn = CBool(synSettings.getValue("Public", strKey, bDefault))
        End If

        Return bReturn
    End Function

    ''' <summary>
    ''' writeProfileString 
    ''' </summary>
    ''' <param name="plugin">abstract interface to this plugin object instance</param>
    ''' <param name="strKey">the key identifier for this entry.</param>
    ''' <param name="strValue">the value we want to associate with that key identifier for the current section</param>
    ''' <return>true after it writes the value (as a string) as the current value associated with the key</return>
    Public Function writeProfileString(ByVal plugin As ISynergyPlugin, ByVal strKey As String, ByVal strValue As String) As Boolean Implements pluginAPI.ISynergyPluginManager.writeProfileString
        ' The plugin is required here because its id is the section written to; unlike the
        ' getters, there is no Public-section branch. True is returned whenever the write call
        ' returns, and any exception from IniFile reaches the caller instead.
        iniPlugins.WriteString(plugin.getPluginId(), strKey, strValue)

        Return True
    End Function

    ''' <summary>
    ''' writeProfileInteger 
    ''' </summary>
    ''' <param name="plugin">abstract interface to this plugin object instance</param>
    ''' <param name="strKey">the key identifier for this entry.</param>
    ''' <param name="nValue">the value we want to associate with that key identifier for the current section</param>
    ''' <return>true after it writes the value (as a string) as the current value associated with the key</return>
    Public Function writeProfileInteger(ByVal plugin As ISynergyPlugin, ByVal strKey As String, ByVal nValue As Integer) As Boolean Implements pluginAPI.ISynergyPluginManager.writeProfileInteger
        ' Stored under the plugin's id section, so getProfileInteger with the same plugin and
        ' key reads it back. True is returned whenever the write returns.
        iniPlugins.WriteInteger(plugin.getPluginId(), strKey, nValue)

        Return True
    End Function

    ''' <summary>
    ''' writeProfileBoolean 
    ''' </summary>
    ''' <param name="plugin">abstract interface to this plugin object instance</param>
    ''' <param name="strKey">the key identifier for this entry.</param>
    ''' <param name="bValue">the value we want to associate with that key identifier for the current section</param>
    ''' <return>true after it writes the value (as a string) as the current value associated with the key</return>
    Public Function writeProfileBoolean(ByVal plugin As ISynergyPlugin, ByVal strKey As String, ByVal bValue As Boolean) As Boolean Implements pluginAPI.ISynergyPluginManager.writeProfileBoolean
        ' Stored under the plugin's id section for later reading by getProfileBoolean with the
        ' same plugin and key. True is returned whenever the write returns.
        iniPlugins.WriteBoolean(plugin.getPluginId(), strKey, bValue)

        Return True
    End Function

    ''' <summary>
    ''' requestLicense - launches the Options window with Support selected
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub requestLicense() Implements pluginAPI.ISynergyPluginOwner.requestLicense
        ' A fresh options dialog is built on each call. The Support tab is chosen before
        ' ShowDialog so the dialog opens there, and the call blocks until the user closes it.
        Dim frm As New frmOptions
        frm.tcOptions.SelectedTab = frm.tabSupport
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Clears the status message of the main window
    ''' </summary>
    Public Sub clearStatusMessage() Implements pluginAPI.ISynergyPluginOwner.clearStatusMessage
        frmMainSynergy.Instance.clearStatusMessage()
    End Sub

    ''' <summary>
    ''' Shows the given status message in the main window
    ''' </summary>
    ''' <param name="strMessage">The message to be shown</param>
    Public Sub setStatusMessage(ByVal strMessage As String) Implements pluginAPI.ISynergyPluginOwner.setStatusMessage
        ' Forwarded to the main window, which owns the status area; clearStatusMessage above
        ' resets the same area.
        frmMainSynergy.Instance.setStatusMessage(strMessage)
    End Sub

    Public Function isDevelopmentMode() As Boolean Implements pluginAPI.ISynergyPluginOwner.isDevelopmentMode
        ' Reports the flag that SynergyFramework.onInitialize sets from the bootstrap's
        ' development mode before the command line is read.
        Return modCommon.bDeveloperFlag
    End Function

    Public Function getFrameworkContext() As pluginAPI.ISynergyPluginOwner.FrameworkContext Implements pluginAPI.ISynergyPluginOwner.getFrameworkContext
        Dim eContext As LoginUtil.LoginContext = LoginUtil.Instance.Context
        ' NONE stays the result for any login context other than EXTERNAL or INTERNAL.
        Dim ePluginOwnerContext As ISynergyPluginOwner.FrameworkContext = ISynergyPluginOwner.FrameworkContext.NONE

        If eContext = LoginUtil.LoginContext.EXTERNAL Then
            ePluginOwnerContext = ISynergyPluginOwner.FrameworkContext.EXTERNAL
        ElseIf eContext = LoginUtil.LoginContext.INTERNAL Then
            ePluginOwnerContext = ISynergyPluginOwner.FrameworkContext.INTERNAL
        End If

        Return ePluginOwnerContext
    End Function

    Public Function isUserAuthenticated() As Boolean Implements pluginAPI.ISynergyPluginOwner.isUserAuthenticated
        Return LoginUtil.Instance.Authenticated()
    End Function

    Public Function logPluginMetricData(plugin As pluginAPI.ISynergyPlugin, ByVal nPluginMetricSubCode As Integer, ByVal strData As String) As Boolean Implements pluginAPI.ISynergyPluginOwner.logPluginMetricData
        ' The data is URL-encoded before logging, so "a b&c" is stored as "a+b%26c". The
        ' plugin's id becomes the metric id, the caller's sub-code is passed through, and the
        ' metrics log's result is returned as is.
        Dim strEncodedData = HttpUtility.UrlEncode(strData)
        Return SynergyMetricsLog.logData(plugin.getPluginId(), MetricCode.CustomPluginMetric, nPluginMetricSubCode, strEncodedData)
    End Function

    Public Function getFrameworkVersion() As System.Version Implements pluginAPI.ISynergyPluginOwner.getFrameworkVersion
        Return bootstrap.AssemblyUtil.Instance.getSynergyFrameworkVersion()
    End Function

    Public Function getUserEmail() As String Implements pluginAPI.ISynergyPluginOwner.getUserEmail
        Return LoginUtil.Instance().UserEmailAddress()
    End Function

    Public Function getUserName() As String Implements pluginAPI.ISynergyPluginOwner.getUserName
        Return LoginUtil.Instance().UserFullName()
    End Function

End Class
