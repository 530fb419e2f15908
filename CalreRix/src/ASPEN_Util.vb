Imports System.IO.Compression
Imports System.Text
Imports System.IO
Imports Syncfusion.Windows.Forms.Tools
Imports SDS_Globals
Imports System.Web.UI.HtmlControls.HtmlGenericControl
Imports System.Web
Imports SynergyDataManager
Imports GaldaLor.Synergy.Data

''' <summary>
''' Holds stateless helpers only; the one shared value it reads is the ASPEN_Settings dictionary,
''' through getApplicationSetting, so the settings that depend on it need that dictionary filled
''' before they are called.
''' </summary>
Public Module ASPEN_Util
    ''' <summary>
    ''' The four members cover both combinations of enabled or disabled and an Add or Save label;
    ''' the UpdateSaveButton overloads map each one to the button's Enabled and Text.
    ''' </summary>
    Public Enum SaveMode
        Save
        Add
        DisabledSave
        DisabledAdd
        ' The editors' names for these four states:
        Update = Save
        Normal = Save
        SAVE_Enabled = Save
        SAVE_Editing = Save
        Edit = Save
        No_Edit_Add = Save
        saveCurrent = Save
        Modify = Save
        ModifyObject = Save
        Modified_Save = Save
        UpdateActive = Save
        UpdateExistingObject = Save
        Change = Save
        SaveEdit = Save
        Overwrite = Save
        dirty = Save
        Insert = Add
        AddNew = Add
        AddNewObject = Add
        Save_New = Add
        saveNew = Add
        SaveAddNew = Add
        SaveAdd = Add
        Add_New_After_Save = Add
        AddActive = Add
        SAVE_Adding = Add
        NewStack = Add
        [New] = Add
        ' The controller editor's record not yet added (its Modified_ names are for a saved one)
        NotModified_NoSave = Add
        Disable = DisabledSave
        DisabledUpdate = DisabledSave
        UpdateDisabled = DisabledSave
        UpdateDisable = DisabledSave
        DuplicateItem = DisabledSave
        InvalidUpdate = DisabledSave
        UpdateInvalid = DisabledSave
        SaveInvalid = DisabledSave
        SAVE_Disabled = DisabledSave
        DisableEdit = DisabledSave
        DisableOnUpdate = DisabledSave
        DisableOnSave = DisabledSave
        Modified_ErrorExist = DisabledSave
        clean = DisabledSave
        Warning = DisabledSave
        None = DisabledSave
        Edit_Selected = DisabledSave
        editNew = DisabledSave
        Delete = DisabledSave
        DisabledInsert = DisabledAdd
        DuplicateItem_New = DisabledAdd
        AddDisabled = DisabledAdd
        AddDisable = DisabledAdd
        DisableAdd = DisabledAdd
        InvalidAdd = DisabledAdd
        Clear = DisabledAdd
        Add_Something_New = DisabledAdd
        addNewStack = DisabledAdd
        NotModified_ErrorExist = DisabledAdd
    End Enum
    ''' <summary>
    ''' The explicit values 0 to 5 fix each member's integer, so the members can be cast to and from
    ''' integers without changing meaning when members are reordered.
    ''' </summary>
    Public Enum SummaryPanel
        AggrSummary = 0
        ClusterSummary = 1
        ControllerSummary = 2
        FlexvolSummary = 3
        LUNSummary = 4
        iGroupSummary = 5
    End Enum
  
#Region "External Application File Paths"
    ''' <summary>
    ''' Shows a modal ExceptionDialog built from the exception, so the caller stays blocked until
    ''' the user closes it.
    ''' </summary>
    Public Sub HandleEx(ByVal ex As Exception)
        Dim dlg As New ExceptionDialog(ex)
        dlg.ShowDialog()
    End Sub

    ''' <summary>
    ''' Same modal dialog as the exception overload, but built from a plain message with the second
    ''' constructor argument set to False.
    ''' </summary>
    Public Sub HandleEx(ByVal msg As String)
        Dim dlg As New ExceptionDialog(msg, False)
        dlg.ShowDialog()
    End Sub

    ''' <summary>
    ''' Sorts files newest first: it compares y before x, so a later LastWriteTime sorts earlier.
    ''' MakeBackupCopy relies on this order when it picks which backup to delete.
    ''' </summary>
    Public Class FileInfoComparer
        Implements IComparer(Of FileInfo)

        Public Function Compare(ByVal x As System.IO.FileInfo, ByVal y As System.IO.FileInfo) As Integer Implements System.Collections.Generic.IComparer(Of System.IO.FileInfo).Compare

            Return DateTime.Compare(y.LastWriteTime, x.LastWriteTime)
        End Function
    End Class
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'Get the path to the Application base folder
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Function GetPluginDirectory() As String
        ' Appends a fixed subfolder to the folder of the running executable; the result has no
        ' trailing backslash.
        Return My.Application.Info.DirectoryPath + "\plugins\Storage Design Studio"
    End Function

    ''' <summary>
    ''' Maps 1 to 10 onto the letters "a" to "j" and is the inverse of GetIndexFromPortName; any
    ''' other number, including 0, negatives or 11, gives an empty string.
    ''' </summary>
    Public Function NumberTOPortLetter(ByVal num As Long) As String
        Select Case (num)
            Case 1
                Return "a"
            Case 2
                Return "b"
            Case 3
                Return "c"
            Case 4
                Return "d"
            Case 5
                Return "e"
            Case 6
                Return "f"
            Case 7
                Return "g"
            Case 8
                Return "h"
            Case 9
                Return "i"
            Case 10
                Return "j"
            Case Else
                Return ""
        End Select
    End Function
    ''' <summary>
    ''' Only the exact uppercase labels are mapped, so "gb" or "GiB" fall to Case Else and return
    ''' Nothing rather than an empty string.
    ''' </summary>
    Public Function ConvertToShortUnit(ByVal SourceUnit As String) As String

        Select Case (SourceUnit)
            Case "GB"
                Return "g"
            Case "MB"
                Return "m"
            Case "TB"
                Return "t"
            Case "KB"
                Return "k"
            Case Else
                Return Nothing
        End Select
    End Function
    Public Function GetIndexFromPortName(ByVal PortName As String) As Integer
        ' Only the last character is read, so "e0c" and "0c" both give 3. The name must be
        ' non-empty, or Substring gets a negative start; uppercase or numeric endings give 0.
        Dim cur_char As String = PortName.Substring(PortName.Length - 1, 1)
        Select Case (cur_char)
            Case "a"
                Return 1
            Case "b"
                Return 2
            Case "c"
                Return 3
            Case "d"
                Return 4
            Case "e"
                Return 5
            Case "f"
                Return 6
            Case "g"
                Return 7
            Case "h"
                Return 8
            Case "i"
                Return 9
            Case "j"
                Return 10
            Case Else
                Return 0
        End Select
    End Function
    Public Function PortCount(ByVal mytext As String) As Long
        ' The pattern is anchored at the end, so the text must finish exactly with "(Dual Port)"
        ' or "(Quad Port)"; "Dual Port card" returns 0. Contrast GetCardPortCount, which matches
        ' anywhere and defaults to 1.
        If mytext Like "*(Dual Port)" Then
            Return 2
        ElseIf mytext Like "*(Quad Port)" Then
            Return 4
        Else
            Return 0
        End If
    End Function
    Public Function GetPortMode(ByVal mytext As String) As String
        ' Target is tested first, so text containing both words reports "Target".
        If mytext Like "*Target*" Then
            Return "Target"
        ElseIf mytext Like "*Initiator*" Then
            Return "Initiator"
        Else
            Return ""
        End If
    End Function
    ''' <summary>
    ''' Handles the two item shapes a ComboBox may hold: a plain string is returned as is, and a
    ''' data-bound DataRowView returns the named column of its row. Items of any other type, no
    ''' selection, or a selected row that was deleted all give an empty string.
    ''' </summary>
    Public Function GetComboBoxValue(ByVal cbox As ComboBox, Optional ByVal ColumnName As String = Nothing) As String
        If cbox.SelectedItem IsNot Nothing Then
            Dim cbtype As Type = cbox.SelectedItem.GetType
            Try
                Select Case cbtype.FullName
                    Case "System.String"
                        Return CStr(cbox.SelectedItem.ToString)
                    Case "System.Data.DataRowView"
                        Dim drv As DataRowView = CType(cbox.SelectedItem, DataRowView)
                        ' ColumnName must name a column of the bound table for DataRowView items;
                        ' it is not needed for string items.
                        Return CStr(drv.Row.Item(ColumnName))
                End Select
            Catch dE As DeletedRowInaccessibleException
                Return ""
            End Try

        End If
        Return ""
    End Function
    ''' <summary>
    ''' Same logic as the ComboBox overload, but it also treats RowNotInTableException as a deleted
    ''' row and returns an empty string.
    ''' </summary>
    Public Function GetComboBoxValue(ByVal cbox As ComboBoxAdv, Optional ByVal ColumnName As String = Nothing) As String
        If cbox.SelectedItem IsNot Nothing Then
            Dim cbtype As Type = cbox.SelectedItem.GetType
            Try
                Select Case cbtype.FullName
                    Case "System.String"
                        Return CStr(cbox.SelectedItem.ToString)
                    Case "System.Data.DataRowView"
                        Dim drv As DataRowView = CType(cbox.SelectedItem, DataRowView)
                        Return CStr(drv.Row.Item(ColumnName))
                End Select
            Catch dE As DeletedRowInaccessibleException
                Return ""
            Catch rE As RowNotInTableException
                Return "" 'new added for datarowState.deleted
            End Try
        End If
        Return ""
    End Function
    ''' <summary>
    ''' Nothing or an empty value clears the selection. Otherwise FindString finds the first item
    ''' that starts with the value, so "vol" can select "vol1".
    ''' </summary>
    Public Sub SetComboBoxValue(ByVal cbox As ComboBox, ByVal Value As String)
        If (Value Is Nothing) Or (Value = "") Then
            cbox.SelectedIndex = -1
            Return
        End If
        Dim idx As Long = cbox.FindString(Value)
        ' When no item matches, idx is -1; the user sees the message and the selection is then
        ' cleared by the assignment below.
        If idx < 0 Then
            MsgBox("SetComboBoxValue: Can't find string (" & Value & ") in ComboBox (" & cbox.Name & ")")
        End If
        cbox.SelectedIndex = idx
    End Sub
    ''' <summary>
    ''' Mirrors the ComboBox overload for the Syncfusion ComboBoxAdv, including clearing the
    ''' selection when the value is empty or not found.
    ''' </summary>
    Public Sub SetComboBoxValue(ByVal cbox As ComboBoxAdv, ByVal Value As String)
        If (Value Is Nothing) Or (Value = "") Then
            cbox.SelectedIndex = -1
            Return
        End If
        Dim idx As Long = cbox.FindString(Value)
        If idx < 0 Then
            MsgBox("SetComboBoxValue: Can't find string (" & Value & ") in ComboBox (" & cbox.Name & ")")
        End If
        cbox.SelectedIndex = idx
    End Sub
    ''' <summary>
    ''' Decides whether two rack items in the same cabinet share a rack unit. Each item spans Slot
    ''' to Slot+RU-1, so slot 10 with 2 RU covers 10 to 11.
    ''' </summary>
    Public Function CabinetCollision(ByVal ItemCabinet As String, ByVal ItemSlot As Long, ByVal ItemRU As Long, _
                                    ByVal CompareCabinet As String, ByVal CompareSlot As Long, ByVal CompareRU As Long) As Boolean
        ' A compare slot of -1 never collides, whatever the cabinet.
        If CompareSlot = -1 Then
            Return False
        End If
        If ItemCabinet <> CompareCabinet Then
            Return False
        End If
        Dim ItemTop As Long = ItemSlot + ItemRU - 1
        Dim ItemBottom As Long = ItemSlot, CompareTop As Long, CompareBottom As Long
        CompareTop = CompareSlot + CompareRU - 1
        CompareBottom = CompareSlot
        ' Example: item 10 to 11 against compare 11 to 13. ItemTop 11 lies inside 11 to 13, so
        ' this returns True. The next test catches the case where the item's bottom lies inside
        ' the other span.
        If ItemTop >= CompareBottom And ItemTop <= CompareTop Then Return True
        If ItemBottom <= CompareTop And ItemBottom >= CompareBottom Then Return True
        If CompareBottom >= ItemBottom And CompareBottom <= ItemTop Then Return True
        Return False
    End Function
    ''' <summary>
    ''' The label is "Add" or "Save" plus a space and appendedStr when that is non-empty. For
    ''' example, Add with "Volume" gives "Add Volume", while DisabledAdd gives the same text on a
    ''' greyed button.
    ''' </summary>
    Public Sub UpdateSaveButton(ByVal SaveButton As Button, ByVal Mode As SaveMode, Optional ByVal appendedStr As String = "")
        Select Case Mode
            Case SaveMode.Add
                SaveButton.Enabled = True
                SaveButton.Text = "Add" & IIf(appendedStr.Length > 0, " " & appendedStr, "")
            Case SaveMode.Save
                SaveButton.Enabled = True
                SaveButton.Text = "Save" & IIf(appendedStr.Length > 0, " " & appendedStr, "")
            Case SaveMode.DisabledAdd
                SaveButton.Enabled = False
                SaveButton.Text = "Add" & IIf(appendedStr.Length > 0, " " & appendedStr, "")
            Case SaveMode.DisabledSave
                SaveButton.Enabled = False
                SaveButton.Text = "Save" & IIf(appendedStr.Length > 0, " " & appendedStr, "")
        End Select
    End Sub
    ''' <summary>
    ''' Same state mapping, but the caller supplies the full label for each mode instead of a
    ''' suffix.
    ''' </summary>
    Public Sub UpdateSaveButton(ByVal SaveButton As Button, ByVal Mode As SaveMode, ByVal saveModeStr As String, ByVal addModeStr As String)
        Select Case Mode
            Case SaveMode.Add
                SaveButton.Enabled = True
                SaveButton.Text = addModeStr
            Case SaveMode.Save
                SaveButton.Enabled = True
                SaveButton.Text = saveModeStr
            Case SaveMode.DisabledAdd
                SaveButton.Enabled = False
                SaveButton.Text = addModeStr
            Case SaveMode.DisabledSave
                SaveButton.Enabled = False
                SaveButton.Text = saveModeStr
        End Select
    End Sub
    Public Function GetDefaultSnapReserveAggr() As Long
        ' Reads the setting through getApplicationSetting and converts it to Long, so the settings
        ' dictionary must hold a numeric string under this key.
        Return CLng(getApplicationSetting("DefaultSnapReserveAggr"))

    End Function
    Public Function GetDiskConnectivityType(ByVal DiskType As String) As DiskConnectivityType
        ' The order of the tests matters: a type such as "SATA" contains "ATA" and is classed as
        ' ATA before the SAS test is reached. A string that matches none of the three gets a
        ' message box.
        If IsDiskATA(DiskType) Then Return DiskConnectivityType.ATA
        If IsDiskFC(DiskType) Then Return DiskConnectivityType.FC
        If IsDiskSAS(DiskType) Then Return DiskConnectivityType.SAS
        MsgBox("GetDiskConnectivityType: Cannot determine type of " & DiskType & ".")
    End Function
    Public Function IsDiskATA(ByVal DiskType As String) As Boolean
        ' Like with leading and trailing asterisks is a substring test, so "ATA" anywhere in the
        ' type counts.
        If DiskType Like "*ATA*" Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsDiskFC(ByVal DiskType As String) As Boolean
        If DiskType Like "*FC*" Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsDiskSAS(ByVal DiskType As String) As Boolean
        If DiskType Like "*SAS*" Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function CardType(ByVal mytext As String) As PCICardType
        ' "FCVI" is tested as an exact string before the "FC*" prefix, so the cluster interconnect
        ' card is not classed as Fibre Channel. "SAS" is also an exact match, so "SAS HBA" falls
        ' through to OtherCard.
        If mytext Like "FCVI" Then
            Return PCICardType.ClusterCard
        ElseIf mytext Like "FC*" Then
            Return PCICardType.FibreChannelCard
        ElseIf mytext Like "Ethernet*" Then
            Return PCICardType.EthernetCard
        ElseIf mytext Like "SAS" Then
            Return PCICardType.SASAdapterCard
        Else
            Return PCICardType.OtherCard 'Assume all other cards are just 1 port cards
        End If
    End Function
    Public Function GetCardPortCount(ByVal CardDescription As String) As Long
        Dim numports As Long = 1
        ' Unlike PortCount, this looks for "Dual" or "Quad" anywhere and returns 1 when neither is
        ' present.
        If CardDescription Like "*Dual*" Then
            Return 2
        ElseIf CardDescription Like "*Quad*" Then
            Return 4
        End If
        Return numports
    End Function
#End Region

#Region "Get Save File Path and name for filer configuration from ASPEN Data set"
    ''' <summary>
    ''' Joins GenerateSaveDir, which already ends in a backslash, with another backslash and the
    ''' file name. For example, "C:\Out", " Cust ", "Proj", "v2" gives
    ''' "C:\Out\Cust\Proj\\Cust_Proj_v2.ads", and FixFileName later collapses the doubled separator.
    ''' </summary>
    Public Function GenerateSaveFilePath(ByVal BaseDir As String, ByVal Company As String, ByVal Project As String, Optional ByVal Version As String = "") As String
        Dim path As String, filename As String
        path = GenerateSaveDir(BaseDir, Company, Project)
        filename = GenerateSaveFileName(BaseDir, Company, Project, Version)
        Return path & "\" & filename
    End Function
    Public Function GenerateSaveFileName(ByVal BaseDir As String, ByVal Company As String, ByVal Project As String, Optional ByVal Version As String = "") As String
        ' BaseDir is not used here; the name is trimmed Company, underscore, trimmed Project, an
        ' optional underscore and Version, then ".ads".
        Return Trim(Company) & "_" & Trim(Project) & IIf(Version <> "", "_" & Version, "") & ".ads"
    End Function
    Public Function GenerateSaveDir(ByVal BaseDir As String, ByVal Company As String, ByVal Project As String) As String
        ' The result always ends with a backslash, and the names are trimmed but not otherwise
        ' cleaned.
        Return BaseDir & "\" & Trim(Company) & "\" & Trim(Project) & "\"
    End Function
    ''' <summary>
    ''' Uses the OutputPath setting as the base and adds a backslash only when it does not already
    ''' end in one. Blank customer or project names, after trimming, show a message and return
    ''' Nothing.
    ''' </summary>
    Public Function GenerateSaveDirStandAlone(ByVal customerName As String, ByVal projectName As String)

        Dim strCompany As String = Trim(customerName)
        Dim strProject As String = Trim(projectName)
        Dim basedir As String = getApplicationSetting("OutputPath")
        Dim path As String


        If (strCompany = "") Or (strProject = "") Then
            MsgBox("No company or project information saved.")
            Return Nothing
        End If
        path = basedir & IIf(Right(basedir, 1) = "\", "", "\") & strCompany & "\" & strProject & "\"
        Return path
    End Function
#End Region

#Region "NodeType NextInstance"
    ''' <summary>
    ''' Suggests the next free numbered instance of a name. It counts existing rows of the same
    ''' filer (and of the same volume for LUNs and qtrees) whose Name starts with Name followed by
    ''' "(", then adds 1 and steps past any number already taken.
    ''' </summary>
    Public Function GetNextInstance(ByVal FilerDS As FilerDataSet, ByVal dr As DataRow, ByVal Name As String, ByVal myType As NodeType) As Long
        Dim FilerID As Long = dr.Item("FilerID")

        Select Case myType
            Case NodeType.FlexVolume
                ' Example: if "data(1)" and "data(2)" already exist on this filer, the filter
                ' matches 2 rows and 3 is returned. The name is placed straight into the filter
                ' text inside single quotes.
                Return NextFreeInstance(FilerDS.FlexVol, "FilerID = " & FilerID, Name, FilerDS.FlexVol.Select("FilerID = " & FilerID & " AND Name like '" & Name & "(%'").Length + 1)
            Case NodeType.LUN
                ' LUN and Qtree rows are scoped by volume as well, so dr must carry both FilerID
                ' and VolumeID for these types.
                Dim vID As Long = dr.Item("VolumeID")
                Return NextFreeInstance(FilerDS.LUN, "FilerID = " & FilerID & " AND VolumeID = " & vID, Name, FilerDS.LUN.Select("FilerID = " & FilerID & " AND VolumeID = " & vID & " AND Name like '" & Name & "(%'").Length + 1)
            Case NodeType.Qtree
                Dim vID As Long = dr.Item("VolumeID")
                Return NextFreeInstance(FilerDS.Qtree, "FilerID = " & FilerID & " AND VolumeID = " & vID, Name, FilerDS.Qtree.Select("FilerID = " & FilerID & " AND VolumeID = " & vID & " AND Name like '" & Name & "(%'").Length + 1)
            Case Else
                ' Node types other than FlexVolume, LUN and Qtree return the default Long, 0.
                Dim tempVal As Long
                Return tempVal
        End Select
    End Function

    Private Function NextFreeInstance(ByVal tbl As DataTable, ByVal scope As String, ByVal Name As String, ByVal n As Long) As Long
        Do While tbl.Select(scope & " AND Name = '" & Name & "(" & n & ")'").Length > 0
            n += 1
        Loop
        Return n
    End Function
#End Region

#Region "Load zipped and unzipped XML file to stream"
    ''' <summary>
    ''' Wraps the bytes in a read-only MemoryStream and returns a GZip decompressing stream over it;
    ''' null input returns Nothing. The caller reads the XML from the returned stream and owns it,
    ''' and closing it also closes the inner memory stream.
    ''' </summary>
    Public Function Load_Zipped_XML(ByVal bytes As Byte()) As System.IO.Stream
        Dim xmlDataStream As System.IO.MemoryStream, unZipStream As GZipStream = Nothing
        If bytes IsNot Nothing Then
            xmlDataStream = New MemoryStream(bytes, False)
            unZipStream = New GZipStream(xmlDataStream, System.IO.Compression.CompressionMode.Decompress)
        End If
        Return unZipStream
    End Function
#End Region


    ''' <summary>
    ''' Looks the key up in the shared ASPEN_Settings dictionary and returns Nothing for a missing
    ''' key instead of throwing.
    ''' </summary>
    Public Function getApplicationSetting(ByVal strKey As String) As String
        If ASPEN_Settings.ContainsKey(strKey) Then
            getApplicationSetting = ASPEN_Settings.Item(strKey)
        Else
            getApplicationSetting = Nothing
        End If
    End Function
    '
    'Make a backup file before a save is done
    'This keeps the last 5 save files in the RecentSaveFiles directory
    Public Sub MakeBackupCopy(ByVal OriginalFile As String, ByVal Basedir As String, ByVal Company As String, ByVal Project As String)

        Dim strNewFile As String
        Dim strBackupDir As String
        ' GenerateSaveDir already ends in a backslash, so this path holds a doubled separator
        ' until FixFileName is applied to it.
        strBackupDir = GenerateSaveDir(Basedir, Company, Project) & "\RecentSaveFiles"
        Dim myDate As Date
        myDate = Date.Now

        ' The timestamp and ".bak" go in as the Version argument, so the backup is named
        ' Company_Project_<date digits>_<time digits>.bak.ads. Date and time parts are not
        ' zero-padded.
        strNewFile = strBackupDir & "\" & GenerateSaveFileName(Basedir, Company, Project, CStr(myDate.Year) & CStr(myDate.Month) & CStr(myDate.Day) & "_" & CStr(myDate.Hour) & CStr(myDate.Minute) & CStr(myDate.Second) & ".bak")

        If Not IO.Directory.Exists(FixFileName(strBackupDir)) Then
            IO.Directory.CreateDirectory(FixFileName(strBackupDir))
        End If
        Dim dirInfo As New System.IO.DirectoryInfo(FixFileName(strBackupDir))
        Dim files() As FileInfo
        files = dirInfo.GetFiles()

        ' Sorting newest first puts the fifth newest existing backup at index 4. It is deleted
        ' before the move below, so a new backup plus the four newest stay in place.
        System.Array.Sort(Of FileInfo)(files, New FileInfoComparer())

        If files.Length > 4 Then
            ' Only one file is removed per call. A file whose name contains "_AutoGenerate" is
            ' kept even when it is fifth newest, so the folder can grow past five files.
            If Not files(4).FullName.Contains("_AutoGenerate") Then
                System.IO.File.Delete(files(4).FullName)
            End If
        End If


        ' The current project file is moved, not copied, so after this call it no longer exists at
        ' OriginalFile until the caller writes the new save. When a backup of that name exists
        ' already (a save earlier in the same second), it is kept and the file is left in place for
        ' the caller's save to overwrite.
        If IO.File.Exists(FixFileName(OriginalFile)) AndAlso Not IO.File.Exists(FixFileName(strNewFile)) Then
            System.IO.File.Move(FixFileName(OriginalFile), FixFileName(strNewFile))
        End If

    End Sub
  
    ''' <summary>
    ''' Check whether a certain platform can be used as SingleEnclosureCluster.
    ''' </summary>
    ''' <param name="System"></param>
    ''' <param name="Model"></param>
    ''' <param name="IsClustered"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function isSingleEnclosure(ByVal system As FilerDataSet.StorageSystemRow, _
                                      Optional ByVal Model As String = "", _
                                      Optional ByVal IsClustered As Boolean = False) As Boolean

        ' A given storage row overrides both optional arguments, so Model and IsClustered only
        ' matter when system is Nothing.
        If system IsNot Nothing Then
            Model = system.Model
            IsClustered = system.Clustered
        End If

        Dim platformRow As DM.PlatformModelRow = SynergyDataManager.getInstance.getGaldaLorPlatform(Model)
        ' The first lookup is by model alone. A non-zero flag there answers at once, even for a
        ' system that is not clustered.
        If (platformRow IsNot Nothing) AndAlso (Not platformRow.IsSDS_SingleEnclosureClusterNull) AndAlso (platformRow.SDS_SingleEnclosureCluster <> 0) Then
            Return platformRow.SDS_SingleEnclosureCluster
        End If

        If Not IsClustered Then
            Return False
        End If

        ' Only clustered systems reach the second lookup, which resolves the model with clustering
        ' taken into account and applies the same non-zero flag test.
        platformRow = GetDMPlatformRowFromSDSModelName(Model, IsClustered)
        Return (platformRow IsNot Nothing) AndAlso (Not platformRow.IsSDS_SingleEnclosureClusterNull) AndAlso (platformRow.SDS_SingleEnclosureCluster <> 0)
    End Function
    ''' <summary>
    ''' Replaces every forward slash with a double underscore, so "A/B" becomes "A__B". It then
    ''' collapses each doubled backslash to one, which turns the paths built by the GenerateSave
    ''' helpers into single separators.
    ''' </summary>
    Public Function FixFileName(ByVal filename As String) As String
        Dim m As System.Text.RegularExpressions.Match = _
    System.Text.RegularExpressions.Regex.Match(filename, "/")
        If Not m Is Nothing Then
            filename = filename.Replace("/", "__")
        End If
        m = System.Text.RegularExpressions.Regex.Match(filename, "\\")
        If Not m Is Nothing Then
            filename = filename.Replace("\\", "\")
        End If
        Return filename
    End Function
    'This routine calls the RecalCalVolumeSizes routine to recalc snap alloc, capacities etc for all
    'FlexVols in the Filer
    Public Sub UpdateFlexvolSizes(ByVal filerDS As FilerDataSet)
        ' One DBHelper is built over the dataset and reused for every FlexVol row, so all
        ' recalculations work against the same FilerDataSet.
        Dim dbHelper As New DBHelper(filerDS)
        For Each flexvol As FilerDataSet.FlexVolRow In filerDS.FlexVol
            dbHelper.RecalcVolumeSizes(flexvol)
        Next
    End Sub
    ''' <summary>
    ''' str1 is the text searched for and str2 the text searched in. With isMatchWhole False,
    ''' ("vol", "myVol1", True, False) lowercases both and returns True because "myvol1" contains
    ''' "vol".
    ''' </summary>
    Public Function isTextMatch(ByVal str1 As String, ByVal str2 As String, ByVal isIgnoreCase As Boolean, ByVal isMatchWhole As Boolean) As Boolean
        If isIgnoreCase Then
            str1 = str1.ToLower
            str2 = str2.ToLower
        End If

        If isMatchWhole Then
            If str1 = str2 Then
                Return True
            Else
                Return False
            End If
        Else
            If str2.Contains(str1) Then
                Return True
            Else
                Return False
            End If
        End If


    End Function


    ''' <summary>
    ''' Returns the smaller of a port-based count and a version-based limit, and 0 for an empty
    ''' version string.
    ''' </summary>
    Public Function getMaxNumberOfDiskOfFMC(ByVal numberOfPorts As Integer, ByVal ontapVersion As String) As Integer
        Dim maxNumOfDisk As Integer = 0
        Dim fMCBaseLimit As Integer = 0
        fMCBaseLimit = 0

        If ontapVersion.Length = 0 Then
            Return 0
        End If

        'from 7.3.2 SDS_MAX_NUMBER_OF_DISKS = 672
        If (isValidONTAPVersion(ontapVersion, "7.3.2")) Then
            fMCBaseLimit = 672
            'from 7.2.5.1 to before 7.3.2, SDS_MAX_NUMBER_OF_DISKS = 504
        ElseIf (isValidONTAPVersion(ontapVersion, "7.2.5.1")) Then
            fMCBaseLimit = 504
        Else
            'before 7.2.5.1, SDS_MAX_NUMBER_OF_DISKS = 336
            fMCBaseLimit = 336
        End If

        'also the max number of disk depends on the number of port.
        maxNumOfDisk = 7 * 4 * (numberOfPorts - 4)
        If maxNumOfDisk > fMCBaseLimit Then
            maxNumOfDisk = fMCBaseLimit
        End If

        Return maxNumOfDisk
    End Function

    ''' <summary>
    ''' The first character class allows parentheses, but the Contains checks reject them, so a host
    ''' name must start with a letter, digit or underscore. Dots and hyphens may follow, so
    ''' "filer-01.lab" passes and "-abc" fails.
    ''' </summary>
    Public Function IsValidHostName(ByVal strName As String) As Boolean
        Dim strPattern As New System.Text.RegularExpressions.Regex("^[a-zA-Z0-9(_)][0-9a-zA-Z_\.-]*$")
        Return (strPattern.IsMatch(strName) And Not strName.Contains("(") And Not strName.Contains(")"))
    End Function

    Public Function IsValidAggrVolName(ByVal strName As String) As Boolean
        ' Aggregate and volume names may not start with a digit and may contain only letters,
        ' digits and underscores, with no dots or hyphens.
        Dim strPattern As New System.Text.RegularExpressions.Regex("^[a-zA-Z(_)][0-9a-zA-Z_]*$")
        Return (strPattern.IsMatch(strName) And Not strName.Contains("(") And Not strName.Contains(")"))
    End Function

    Public Function IsValidLUNName(ByVal strName As String) As Boolean
        ' Unlike the other name checks, dots are allowed in the first and later positions, while
        ' hyphens are not allowed anywhere.
        Dim strPattern As New System.Text.RegularExpressions.Regex("^[a-zA-Z(_)(.)][0-9a-zA-Z_.]*$")
        Return (strPattern.IsMatch(strName) And Not strName.Contains("(") And Not strName.Contains(")"))
    End Function

    Public Function IsValidCustProjName(ByVal strName As String) As Boolean
        ' The first character may be a letter, digit, underscore, hyphen or space; later
        ' characters may also include spaces and dots. Parentheses are rejected by the Contains
        ' checks.
        Dim strPattern As New System.Text.RegularExpressions.Regex("^[a-zA-Z0-9(_)(-)( )][ 0-9a-zA-Z-_.]*$")
        Return (strPattern.IsMatch(strName) And Not strName.Contains("(") And Not strName.Contains(")"))
    End Function

    ''' <summary>
    ''' Compares dot-separated versions part by part as integers and returns True when
    ''' strOntapversion is newer. For equal versions it returns includeCompareOntapVersion, so by
    ''' default the test is "at least".
    ''' </summary>
    Public Function isValidONTAPVersion(ByVal strOntapversion As String, ByVal compareOntapVersion As String, Optional ByVal includeCompareOntapVersion As Boolean = True) As Boolean
        'OntapVersion is greater, return true
        Dim iSource As Integer
        Dim iDest As Integer
        Dim sSource As String
        Dim sDest As String
        Dim SourceValues() As String = strOntapversion.Split(".")
        Dim DestValues() As String = compareOntapVersion.Split(".")

        For idx As Integer = 0 To SourceValues.Length - 1

            If DestValues.Length < (idx + 1) Then
                '7.2.5.1  > 7.2.5
                Return True
            End If
            ' Empty parts, as from "7..3", are skipped without comparing that position.
            If SourceValues(idx) = "" Then
                Continue For
            End If
            sSource = SourceValues(idx)
            sDest = DestValues(idx)

            ' Non-digits become zeros, so a part such as "3RC1" is compared as 3001.
            If Not IsNumeric(sSource) Then
                sSource = System.Text.RegularExpressions.Regex.Replace(sSource, "\D", "0")
            End If

            If Not IsNumeric(sDest) Then
                sDest = System.Text.RegularExpressions.Regex.Replace(sDest, "\D", "0")
            End If

            iSource = CInt(sSource)
            iDest = CInt(sDest)

            ' The first differing part decides the result. For example, "8.0.1" against "7.3.4"
            ' returns True at the first part, and "7.2.9" against "7.3" returns False at the
            ' second.
            If iSource <> iDest Then
                If (iSource > iDest) Then
                    Return True
                Else
                    Return False
                End If
            End If
        Next

        If DestValues.Length > SourceValues.Length Then
            '7.2.5  < 7.2.5.1
            Return False
        End If

        ' Reached only when every compared part is equal and the compare version has no extra
        ' parts, as with "7.3.2" against "7.3.2".
        If includeCompareOntapVersion Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Up to 100 disks need 2 spares. Beyond that, each started block of 85 further disks adds one
    ''' more. For example, 100 gives 2, 101 gives 3, 185 gives 3 and 186 gives 4.
    ''' </summary>
    Public Function getNumberOfSpareDisks(ByVal diskcount As Integer) As Integer
        If diskcount = 0 Then
            Return 0
        End If
        Dim numberOfSpareDisks As Integer = 2
        'make acount of the Spare Disks for Large configuration
        If diskcount > 100 Then
            Dim leftOverDisks As Integer = (diskcount - 100) Mod 85
            Dim numberOfBay As Integer = (diskcount - 100) \ 85
            If leftOverDisks = 0 Then
                numberOfSpareDisks = numberOfSpareDisks + numberOfBay
            Else
                numberOfSpareDisks = numberOfSpareDisks + numberOfBay + 1
            End If
        End If

        Return numberOfSpareDisks
    End Function

    ''' <summary>
    ''' Returns True only when neither MetroCluster flag is set (null counts as unset), the model
    ''' passes IsDS4243Model and the version is 7.3.2 or later.
    ''' </summary>
    Public Function IsDS4243Controller(ByVal drStorage As FilerDataSet.StorageSystemRow) As Boolean
        Dim isFabricMetroCluster As Boolean = If(drStorage.IsFabricMetroClusterNull, False, drStorage.FabricMetroCluster)
        Dim isSmallMetroCluster As Boolean = If(drStorage.IsStrechMetroClusterNull, False, drStorage.StrechMetroCluster)

        Dim isSupportedModel As Boolean = False
        Dim isDS4243ONTAP As Boolean = False

        If IsDS4243Model(drStorage.Model) Then
            isSupportedModel = True
        Else
            isSupportedModel = False
        End If

        isDS4243ONTAP = isValidONTAPVersion(drStorage.ONTAPVersion, "7.3.2")

        If isFabricMetroCluster Or isSmallMetroCluster Or Not isSupportedModel Or Not isDS4243ONTAP Then
            Return False
        End If
        Return True
    End Function
    ''' 1. DS 2246 shelf require the DS14 controller model running 7.3.3 and above 
    ''' 2. FAS2040 and FAS2050 controllers with version "7.3.4 and above" or "8.0.1 and above".' 
    Public Function IsDS2246Controller(ByVal drStorage As FilerDataSet.StorageSystemRow) As Boolean
        Dim isFabricMetroCluster As Boolean = If(drStorage.IsFabricMetroClusterNull, False, drStorage.FabricMetroCluster)
        Dim isSmallMetroCluster As Boolean = If(drStorage.IsStrechMetroClusterNull, False, drStorage.StrechMetroCluster)

        Dim isSupportedModel As Boolean = False
        Dim isDS4243ONTAP As Boolean = False

        If IsDS4243Model(drStorage.Model) Then
            isSupportedModel = True
        Else
            isSupportedModel = False
        End If

        isDS4243ONTAP = isValidONTAPVersion(drStorage.ONTAPVersion, "7.3.3")

        ' For those models, a version starting with "7" needs 7.3.4 and one starting with "8"
        ' needs 8.0.1; other majors keep the 7.3.3 result. For example, "8.0" is refused because
        ' it matches 8.0 and then runs out of parts.
        If drStorage.Model.Contains("FAS2040") Or drStorage.Model.Contains("FAS2050") Then
            If drStorage.ONTAPVersion.StartsWith("7") Then
                isDS4243ONTAP = isValidONTAPVersion(drStorage.ONTAPVersion, "7.3.4")
            ElseIf drStorage.ONTAPVersion.StartsWith("8") Then
                isDS4243ONTAP = isValidONTAPVersion(drStorage.ONTAPVersion, "8.0.1")
            End If
        End If


        If isFabricMetroCluster Or isSmallMetroCluster Or Not isSupportedModel Or Not isDS4243ONTAP Then
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Flag-based overload that skips the row lookups. It applies only the general 7.3.3 minimum,
    ''' without the per-model minimums of the row overload.
    ''' </summary>
    Public Function IsDS2246Controller(ByVal IsFMC As Boolean, ByVal ISSMC As Boolean, ByVal model As String, ByVal OnTapVersion As String) As Boolean
        If IsFMC Or ISSMC Then
            Return False
        End If

        Dim isSupportedModel As Boolean = False
        Dim isDS4243ONTAP As Boolean = False

        If IsDS4243Model(model) Then
            isSupportedModel = True
        Else
            isSupportedModel = False
        End If

        isDS4243ONTAP = isValidONTAPVersion(OnTapVersion, "7.3.3")


        If Not isSupportedModel Or Not isDS4243ONTAP Then
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Flag-based twin of the row overload: the same model test and 7.3.2 minimum, with the flags
    ''' supplied directly.
    ''' </summary>
    Public Function IsDS4243Controller(ByVal IsFMC As Boolean, ByVal ISSMC As Boolean, ByVal model As String, ByVal OnTapVersion As String) As Boolean

        Dim isSupportedModel As Boolean = False
        Dim isDS4243ONTAP As Boolean = False

        If IsDS4243Model(model) Then
            isSupportedModel = True
        Else
            isSupportedModel = False
        End If

        isDS4243ONTAP = isValidONTAPVersion(OnTapVersion, "7.3.2")


        If IsFMC Or ISSMC Or Not isSupportedModel Or Not isDS4243ONTAP Then
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' DS4246 shelves: no MetroCluster, a model that takes SAS shelves and ONTAP 7.3.2 or later, the
    ''' rules the controller editor checks a DS4246 stack against.
    ''' </summary>
    Public Function IsDS4246Controller(ByVal drStorage As FilerDataSet.StorageSystemRow) As Boolean
        Return IsDS4246Controller(If(drStorage.IsFabricMetroClusterNull, False, drStorage.FabricMetroCluster), If(drStorage.IsStrechMetroClusterNull, False, drStorage.StrechMetroCluster), drStorage.Model, drStorage.ONTAPVersion)
    End Function
    Public Function IsDS4246Controller(ByVal IsFMC As Boolean, ByVal ISSMC As Boolean, ByVal model As String, ByVal OnTapVersion As String) As Boolean
        Return Not IsFMC AndAlso Not ISSMC AndAlso IsDS4246Model(model) AndAlso isValidONTAPVersion(OnTapVersion, "7.3.2")
    End Function
    ''' <summary>
    ''' DS4486 shelves: no MetroCluster, a model that takes SAS shelves and ONTAP 8.1.1 7-Mode or
    ''' later, the rules the controller editor checks a DS4486 stack against.
    ''' </summary>
    Public Function IsDS4486Controller(ByVal drStorage As FilerDataSet.StorageSystemRow) As Boolean
        Return IsDS4486Controller(If(drStorage.IsFabricMetroClusterNull, False, drStorage.FabricMetroCluster), If(drStorage.IsStrechMetroClusterNull, False, drStorage.StrechMetroCluster), drStorage.Model, drStorage.ONTAPVersion)
    End Function
    Public Function IsDS4486Controller(ByVal IsFMC As Boolean, ByVal ISSMC As Boolean, ByVal model As String, ByVal OnTapVersion As String) As Boolean
        Return Not IsFMC AndAlso Not ISSMC AndAlso IsDS4486Model(model) AndAlso isValidONTAPVersion(OnTapVersion, "8.1.1rc1 7-Mode")
    End Function
    ''' <summary>The SAS shelves DS4246 and DS4486 go on the controllers that take DS4243 (and DS2246).</summary>
    Public Function IsDS4246Model(ByVal Model As String) As Boolean
        Return IsDS4243Model(Model)
    End Function
    Public Function IsDS4486Model(ByVal Model As String) As Boolean
        Return IsDS4243Model(Model)
    End Function
    ''' <summary>Names the SAS shelf types the cluster's controllers cannot take.</summary>
    Public Function NotValidShelfControllerMessage(ByVal drStorage As FilerDataSet.StorageSystemRow) As String
        Dim shelves As New List(Of String)
        If Not IsDS4243Controller(drStorage) Then shelves.Add("DS4243")
        If Not IsDS2246Controller(drStorage) Then shelves.Add("DS2246")
        If Not IsDS4246Controller(drStorage) Then shelves.Add("DS4246")
        If Not IsDS4486Controller(drStorage) Then shelves.Add("DS4486")
        Return String.Join(", ", shelves) & " shelves are not supported with this controller model, ONTAP version and MetroCluster setting."
    End Function
    ''' <summary>The stored (base 10) unit of a size shown in binary units: "GiB" is stored "GB".</summary>
    Public Function GetBase10UnitLabel(ByVal unit As String) As String
        Return If(unit Is Nothing, Nothing, unit.Replace("iB", "B"))
    End Function
    ''' <summary>The binary label a stored unit is shown with: "GB" is shown "GiB".</summary>
    Public Function GetBase2UnitLabel(ByVal unit As String) As String
        If unit Is Nothing OrElse unit.EndsWith("iB") OrElse Not unit.EndsWith("B") Then Return unit
        Return unit.Substring(0, unit.Length - 1) & "iB"
    End Function
    Public Function IsDS4243Model(ByVal Model As String) As Boolean

        ' Every pattern is a Like match. "*32*" and "*62*" accept any model containing those
        ' digits anywhere, while the others are prefix matches.
        If Model Like "FAS60*" Or Model Like "V60*" Or _
        Model Like "*32*" Or Model Like "*62*" Or _
        Model Like "FAS31*" Or Model Like "V31*" Or _
        Model Like "FAS3040*" Or Model Like "V3040*" Or _
        Model Like "FAS3070*" Or Model Like "V3070*" Or _
        Model Like "FAS2040*" Or Model Like "FAS2050*" Then
            Return True
        End If
        Return False
    End Function

    Public Function IsValidEmail(ByVal strEmail As String) As Boolean
        Dim strPattern As New System.Text.RegularExpressions.Regex("^[A-Za-z0-9._%-]+@[A-Za-z0-9.-]+\.[a-zA-Z]{2,4}$")
        Return (strPattern.IsMatch(strEmail))
    End Function

    Public Function CanDisksAddedToFMC(ByVal ssr As FilerDataSet.StorageSystemRow, ByVal numberOfDisksToAdd As Integer) As Boolean
        Dim currentNumberOfDiskOfFMC As Integer = 0
        Dim numberOfPorts, maxNumOfDisks As Integer
        'calc for current total number of disk
        For Each shelfRow As FilerDataSet.DiskShelfRow In ssr.GetDiskShelfRows()

            currentNumberOfDiskOfFMC = currentNumberOfDiskOfFMC + shelfRow.Disks
        Next

        'get max number of Disk based on the Port Number
        numberOfPorts = ssr.GetFMCLusterSwitchRows()(0).FCSwitchRow.GetFCSwitchPortRows().Length
        maxNumOfDisks = getMaxNumberOfDiskOfFMC(numberOfPorts, ssr.ONTAPVersion)
        'compare

        If (currentNumberOfDiskOfFMC + numberOfDisksToAdd) > maxNumOfDisks Then

            Return False
        Else

            Return True
        End If
    End Function

    ''' <summary>
    ''' Explains why the shelf checks fail, in a fixed order: MetroCluster first, then the model,
    ''' then the version. It returns an empty string when none of these applies.
    ''' </summary>
    Public Function NotDS4243ControllerMessage(ByVal drStorage As FilerDataSet.StorageSystemRow) As String
        Dim isFabricMetroCluster As Boolean = If(drStorage.IsFabricMetroClusterNull, False, drStorage.FabricMetroCluster)
        Dim isSmallMetroCluster As Boolean = If(drStorage.IsStrechMetroClusterNull, False, drStorage.StrechMetroCluster)



        If isFabricMetroCluster Or isSmallMetroCluster Then
            'not support for MetroCluster 
            'Due to lag in support of MetroCluster as deployed in the field.
            Return "DS4243/DS2246 is not supported for MetroCluster (Fabric/Stretch)"
        Else

            Dim isSupportedModel As Boolean = False
            Dim isDS4243ONTAP As Boolean = False

            If IsDS4243Model(drStorage.Model) Then
                isSupportedModel = True
            Else
                isSupportedModel = False
            End If

            If Not isSupportedModel Then
                Return "DS4243/DS2246 is not supported for " & drStorage.Model
            End If

            isDS4243ONTAP = isValidONTAPVersion(drStorage.ONTAPVersion, "7.3.2")
            Dim isDS2246ONTAP As Boolean = isValidONTAPVersion(drStorage.ONTAPVersion, "7.3.3")
            ' Both version messages can be returned together, joined by a carriage return and line
            ' feed. A version of exactly 7.3.2 gets only the second message, because it passes the
            ' first check and fails the 7.3.3 one.
            If Not isDS4243ONTAP Or Not isDS2246ONTAP Then
                Dim tmp As String = String.Empty
                If Not isDS4243ONTAP Then
                    tmp = tmp & "DS4243 is only available with 7.3.2 or later Controller" & Chr(13) & Chr(10)
                End If
                If Not isDS2246ONTAP Then
                    tmp = tmp & "DS2246 is only available with 7.3.3 or later Controller"
                End If
                Return tmp
            Else
                Return ""
            End If
        End If

    End Function



    ''' <summary>
    ''' the CF Mode options is based on the different Model of the Controller
    ''' </summary>
    ''' <param name="model"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getCFModes(ByVal model As String) As ArrayList
        ' Starts from all five modes and removes those each rule excludes for the model, so a
        ' model matching no rule keeps partner, single_image, standby and mixed, but never
        ' dual_fabric.
        Dim arrAllCFModes() As String = {"partner", "single_image", "dual_fabric", "standby", "mixed"}

        Dim cfModes As New ArrayList(arrAllCFModes)

        If model = "FAS270c" Or model Like "FAS20*" Or model = "FAS3040" Or model = "FAS3070" Or model Like "FAS31*" Or model Like "FAS60*" Then
            cfModes.Remove("partner")
        End If

        ' dual_fabric survives only for the single exact model string tested here.
        If Not model = "FAS270c" Then
            cfModes.Remove("dual_fabric")
        End If

        ' Like patterns without wildcards, such as those in this list, are exact comparisons, so a
        ' model with a suffix is not matched by them.
        If model = "FAS270c" Or model Like "FAS20*" Or model Like "FAS31*" Or model = "FAS6040" Or model Like "FAS6080" Or model Like "FAS6030" Or model Like "FAS6070" Then
            cfModes.Remove("standby")
        End If

        If model = "FAS270c" Or model Like "FAS20*" Or model Like "FAS30*" Or model Like "FAS31*" Or _
            model Like "FAS6040" Or model Like "FAS6080" Or model Like "FAS6030" Or model Like "FAS6070" Then
            cfModes.Remove("mixed")
        End If

        Return cfModes
    End Function

    Public Function GetValidIPAddress(ByVal enteredIPAddress As String) As String
        Dim regex As New System.Text.RegularExpressions.Regex("\b(?:(?:25[0-5]|2[0-4][0-9]|[01]?[0-9][0-9]?)\.){3}(?:25[0-5]|2[0-4][0-9]|[01]?[0-9][0-9]?)\b", _
                                                               System.Text.RegularExpressions.RegexOptions.IgnorePatternWhitespace)
        Dim Result As System.Text.RegularExpressions.MatchCollection = regex.Matches(enteredIPAddress)

        If Result.Count > 0 Then
            Return RemovePrecedingZerosFromIPAddress(Result(0).ToString())
        Else
            Return String.Empty
        End If

    End Function
    Private Function RemovePrecedingZerosFromIPAddress(ByVal matchedIPAddress As String) As String
        ' Converting each octet to an integer drops leading zeros; the trailing dot added in the
        ' loop is trimmed at the end.
        Dim arraystringIpPortion As Array = matchedIPAddress.Split(".".ToCharArray())
        Dim i As Int16
        Dim newIPAddress As String = String.Empty
        For i = 0 To arraystringIpPortion.Length - 1
            newIPAddress &= (Convert.ToInt32(arraystringIpPortion(i))).ToString & "."
        Next
        Return newIPAddress.Trim(".".ToCharArray())
    End Function

    Public Function GetDMPlatformRowFromSDSModelName(ByVal modelname As String, ByVal isClustered As Boolean, Optional ByVal hasIOExpansion As Boolean = False) As DM.PlatformModelRow
        ' hasIOExpansion is passed through to the platform lookup with the model name and
        ' clustering flag.
        Return SynergyDataManager.getInstance.getDM.PlatformModel.FindModelConsideringWhetherSystemIsClustered(modelname, isClustered, hasIOExpansion)
    End Function

    Public Function GetInvalidPlatformOSCombinationMessage(ByVal model As String, ByVal OS As String) As String
        Return "SDS does not support " & model & " with " & OS & ". Please select a valid ONTAP version."
    End Function
    Public Function GetInvalidPlatformOSCombinationTitle() As String
        Return "Invalid Model/ONTAP combination"
    End Function
    ''' <summary>
    ''' Swaps decimal and binary unit labels in both directions, so "GB" gives "GiB" and "GiB" gives
    ''' "GB"; any other text, including "KB", is returned as is.
    ''' </summary>
    Public Function GetUnitLable(ByVal Unit As String) As String
        Select Case Unit
            Case "TB"
                Return "TiB"
            Case "TiB"
                Return "TB"
            Case "GB"
                Return "GiB"
            Case "GiB"
                Return "GB"
            Case "MB"
                Return "MiB"
            Case "MiB"
                Return "MB"
            Case Else
                Return Unit
        End Select

    End Function

    'to remove model name ending with HA, AE, C, E, and A
    'e.g. FAS6080HA -> FAS6080
    Public Function ConvertToVisioStencilModelName(ByVal ModelName As String) As String
        ' Strips at most one suffix, testing them in order: "HA", "AE", then a single "C", "c",
        ' "E" or "A". Only a name with none of these is cut at its first hyphen. For example,
        ' "ABC100HA" gives "ABC100" and "ABC-R5" gives "ABC".
        Dim ln As Integer = ModelName.Length
        If ModelName.EndsWith("HA") Then
            ModelName = ModelName.Remove(ln - 2, 2)
        ElseIf ModelName.EndsWith("AE") Then
            ModelName = ModelName.Remove(ln - 2, 2)
        ElseIf ModelName.EndsWith("C") Or ModelName.EndsWith("c") Then
            ModelName = ModelName.Remove(ln - 1, 1)
        ElseIf ModelName.EndsWith("E") Then
            ModelName = ModelName.Remove(ln - 1, 1)
        ElseIf ModelName.EndsWith("A") Then
            ModelName = ModelName.Remove(ln - 1, 1)
        ElseIf ModelName.Contains("-") Then
            'Must be a legacy model.  Strip off everything after "-"
            ModelName = ModelName.Substring(0, ModelName.IndexOf("-"))
        End If

        Return ModelName
    End Function

    ''' <summary>
    ''' The spare disks TR 3838's balanced sparing rules ask for beside allocatedDisks disks in
    ''' raidGroups RAID groups; a system on onboard disks alone counts as entry level.
    ''' </summary>
    Public Function getTR3838NumberOfBalancedSpareDisks(ByVal allocatedDisks As Long, ByVal raidGroups As Integer, ByVal entryLevel As Boolean) As Integer
        Dim spares As New GaldaLor.Synergy.CommonMath.Spares.TR3838SpareCountCalculator()
        spares.DriveCount = CInt(allocatedDisks)
        spares.RaidGroupCount = raidGroups
        spares.IsQualifiedEntryLevelSystem = entryLevel
        Return spares.QualifyingSparesRequired
    End Function

End Module
