Imports System.Collections.Generic
Imports System
Imports System.IO

''' <summary>
''' Process-wide store of INI settings held in memory as a table of sections, where each section
''' is a table of key to Boolean, Integer or String. Callers read and write through getValue and
''' setValue, and must call save to persist changes, because setValue writes nothing to disk.
''' </summary>
Public Class SynergySettings
    Public Const PUBLIC_SECTION As String = "Public"
    Public Const STARTUP_SECTION As String = "Startup"
    Public Const MY_PORTFOLIO_SECTION As String = "MyPortfolio"
    Public Const METRICS_SECTION As String = "Metrics"
    Public Const LICENSING_SECTION As String = "Licensing"
    Public Const AUTO_COMPLETE_SECTION As String = "AutoComplete"
    Public Const AUTHENTICATION_SECTION As String = "Authentication"
    Public Const COMMAND_BAR_SECTION As String = "CommandBar"
    Public Const MOTD_SECTION As String = "MessageOfTheDay"
    Private Const bAssertIfMissingKey As Boolean = False
    Private Const SynergyFilename As String = "SynergySettings.ini"
#Region "Singelton formation - and hence private constuctor"
    'Private shared instance 
    Private Shared ssInstance As SynergySettings = Nothing
    'Private shared constant variable to be used in lock statement
    Private Shared objLock As New Object
    ''' <summary>
    ''' The single instance is created on first access inside the lock, so construction runs
    ''' once per process even when several callers ask at the same time. That includes the
    ''' folder creation and any file move done by Init.
    ''' </summary>
    Public Shared ReadOnly Property Instance() As SynergySettings
        Get
            SyncLock objLock
                If ssInstance Is Nothing Then
                    ssInstance = New SynergySettings
                End If
                Return ssInstance
            End SyncLock
        End Get
    End Property
    'Private Constructor
    Private Sub New()
        Init()
    End Sub
#End Region
#Region "Member Variables"
    ''' <summary>
    ''' Maps section name to a Hashtable of key to value. load adds a section only if it read at
    ''' least one value, and stored values are never Nothing, so getValue can treat Nothing as
    ''' absent.
    ''' </summary>
    Private hashSections As New Hashtable
    Private iniFile As IniFile = Nothing
    Private strOldSynergyDataDirectory As String = String.Empty
    Private ReadOnly Property DataRootDirectory() As String
        Get
            Return strSynergyDataRootDirectory
        End Get
    End Property
    Private strSynergyDataRootDirectory As String = String.Empty
    Public ReadOnly Property OldDataDirectory() As String
        Get
            Return strOldSynergyDataDirectory
        End Get
    End Property
    Private strSynergyDataDirectory As String = String.Empty
    Public ReadOnly Property DataDirectory() As String
        Get
            Return strSynergyDataDirectory
        End Get
    End Property
    Private strSynergyLicenseDirectory As String = String.Empty
    Public ReadOnly Property LicenseDirectory() As String
        Get
            Return strSynergyLicenseDirectory
        End Get
    End Property
#End Region
#Region "Load and Save functions"
    Private Sub Init()
        strOldSynergyDataDirectory = synergy.bootstrap.AssemblyUtil.Instance.getApplicationDirectory()

        ' CurrentUserApplicationData ends in company, product and version folders. The data
        ' and licenses folders are built on its parent, so they sit beside the version folder
        ' rather than inside it.
        Dim sAppDataDir As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData
        Dim dir As New DirectoryInfo(sAppDataDir)
        Dim dirSyn As DirectoryInfo = dir.Parent()
        strSynergyDataRootDirectory = dirSyn.FullName
        strSynergyDataDirectory = String.Format("{0}{1}{2}", strSynergyDataRootDirectory, Path.DirectorySeparatorChar, "data")
        strSynergyLicenseDirectory = String.Format("{0}{1}{2}", strSynergyDataRootDirectory, Path.DirectorySeparatorChar, "licenses")
        If Directory.Exists(DataDirectory) = False Then
            Directory.CreateDirectory(DataDirectory)
        End If
        If Directory.Exists(LicenseDirectory) = False Then
            Directory.CreateDirectory(LicenseDirectory)
        End If
        ' The settings file in the data folder is preferred; the copy in the application
        ' directory is read only when the data-folder file doesn't exist yet.
        Dim strSynergySettingsFullName As String = String.Format("{0}{1}{2}", DataDirectory, Path.DirectorySeparatorChar, SynergyFilename)
        Dim strSynergySettingsExistingFullName As String = strSynergySettingsFullName
        If File.Exists(strSynergySettingsExistingFullName) = False Then
            strSynergySettingsExistingFullName = String.Format("{0}{1}{2}", OldDataDirectory, Path.DirectorySeparatorChar, SynergyFilename)
        End If
        iniFile = New IniFile(strSynergySettingsExistingFullName)
        ' load must run while iniFile still points at the file that was found, because it
        ' fills hashSections from whatever file iniFile names.
        load()
        ' This is an exact text compare of the two paths. They differ only when the
        ' old-location file was used, and that case triggers the move below.
        Dim bReloadSettings As Boolean = (strSynergySettingsFullName.CompareTo(strSynergySettingsExistingFullName) <> 0)
        If bReloadSettings = True Then
            ' Switching iniFile before save writes the values just loaded to the data-folder
            ' file. The old file is then deleted, and any failure to delete is ignored so
            ' startup continues.
            iniFile = New IniFile(strSynergySettingsFullName)
            save()
            Try
                File.Delete(strSynergySettingsExistingFullName)
            Catch
            End Try
        End If
    End Sub
#End Region
#Region "Interface to general setting features"
    ''' <summary>
    ''' Returns the key names of one section in Hashtable order, which is neither sorted nor
    ''' insertion order. An unknown section gives an empty array, never Nothing.
    ''' </summary>
    Public Function getSectionKeys(ByVal strSection As String) As String()
        Dim strKey As String
        Dim lstKeys As New List(Of String)
        Dim hashSection As Hashtable = CType((hashSections(strSection)), Hashtable)
        If (Not hashSection Is Nothing) Then
            For Each strKey In hashSection.Keys
                lstKeys.Add((strKey))
            Next
        End If
        Return lstKeys.ToArray
    End Function
    ''' <summary>
    ''' Returns the stored object, typed by the key's first letter after load. objDefault is
    ''' returned when either the section or the key is missing; for example, getValue("Startup",
    ''' "nWidth", 800) gives 800 if nothing was read for nWidth.
    ''' </summary>
    Public Function getValue(ByVal strSection As String, ByVal strKey As String, Optional ByVal objDefault As Object = Nothing) As Object
        Dim objResult As Object = objDefault
        Dim hashSection As Hashtable = CType((hashSections(strSection)), Hashtable)
        If (Not hashSection Is Nothing) Then
            Dim objValue As Object = hashSection(strKey)
            If Not objValue Is Nothing Then
                objResult = objValue
            End If
        End If
        Return objResult
    End Function
    ''' <summary>
    ''' Passing Nothing deletes the key, and a section is created only for a non-Nothing value,
    ''' so deleting from a missing section does nothing. The result is True only when a value
    ''' was stored. Removing a section's last key leaves the empty section in the table.
    ''' </summary>
    Public Function setValue(ByVal strSection As String, ByVal strKey As String, ByVal objValue As Object) As Boolean
        Dim bResult As Boolean = False
        Dim hashSection As Hashtable = CType((hashSections(strSection)), Hashtable)
        If ((hashSection Is Nothing) And Not (objValue Is Nothing)) Then
            hashSection = New Hashtable
            hashSections.Add(strSection, hashSection)
        End If
        If (Not hashSection Is Nothing) Then
            ' Remove before Add lets an existing key be replaced, since Hashtable.Add throws
            ' on a duplicate key.
            hashSection.Remove(strKey)
            If Not objValue Is Nothing Then
                hashSection.Add(strKey, objValue)
                bResult = True
            End If
        End If
        Return bResult
    End Function
#End Region
#Region "Load, Save and Individual Key and Section Deleting"
    ''' <summary>
    ''' Rebuilds the whole in-memory table from iniFile, discarding any setValue changes that
    ''' were not saved.
    ''' </summary>
    Public Sub load()
        hashSections.Clear()
        'Read all keys from all sections from settings file
        Dim lstSections As List(Of String) = iniFile.GetSectionNames
        Dim strSection As String
        Dim strKey As String
        If (Not lstSections Is Nothing) Then
            For Each strSection In lstSections
                Dim hashSection As New Hashtable
                Dim lstKeys As List(Of String) = iniFile.GetSectionKeys(strSection)
                If (Not lstKeys Is Nothing) Then
                    For Each strKey In lstKeys
                        Dim objValue As Object = Nothing
                        ' The type comes from the key's first character, compared
                        ' case-sensitively: "b" reads a Boolean, "n" an Integer, and anything
                        ' else a String. The prefix must match the type given to setValue, or
                        ' the value comes back as another type after save and reload; for
                        ' example, an Integer stored under "Width" reloads as a String.
                        If strKey(0) = "b" Then
                            objValue = iniFile.GetBoolean(strSection, strKey, False)
                        ElseIf strKey(0) = "n" Then
                            objValue = iniFile.GetInteger(strSection, strKey, -1)
                        Else
                            'default to string retrieval
                            objValue = iniFile.GetString(strSection, strKey, Nothing)
                        End If
                        If (Not objValue Is Nothing) Then
                            hashSection.Add(strKey, objValue)
                        End If
                    Next
                    ' Sections that yielded no values are left out of hashSections.
                    If hashSection.Count > 0 Then
                        hashSections.Add(strSection, hashSection)
                    End If
                End If
            Next strSection
        End If
    End Sub
    ''' <summary>
    ''' Each in-memory section is deleted from the file and rewritten, so keys removed with
    ''' setValue also disappear from the file. Sections that exist only in the file are left
    ''' untouched.
    ''' </summary>
    Public Sub save()
        Dim hashSection As Hashtable
        Dim objValue As Object
        Dim strSection As String
        Dim strKey As String
        'Save all keys to all sections in settings file
        For Each strSection In hashSections.Keys
            iniFile.DeleteSection(strSection)
            hashSection = CType((hashSections(strSection)), Hashtable)
            For Each strKey In hashSection.Keys
                objValue = hashSection(strKey)
                ' Only Boolean, Integer and String values are written. A value of any other
                ' type is skipped without error and is gone after the next load.
                If objValue.GetType Is GetType(Boolean) Then
                    iniFile.WriteBoolean(strSection, strKey, CType(objValue, Boolean))
                ElseIf objValue.GetType Is GetType(Integer) Then
                    iniFile.WriteInteger(strSection, strKey, CType(objValue, Integer))
                ElseIf objValue.GetType Is GetType(String) Then
                    iniFile.WriteString(strSection, strKey, CType(objValue, String))
                End If
            Next
        Next
    End Sub
#End Region
End Class
