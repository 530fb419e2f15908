Imports CalreRix
Imports System.Windows.Forms
Imports System.Data.DataTable
Imports System.Data.DataSet
Imports System.ComponentModel

Public Class UserControl_DiskShelves_Lite
  Inherits SDSBaseUserControl

  ''' <summary>
  ''' Summary rows shown in DataGridView1, one per controller, disk model and shelf model, rebuilt
  ''' from FilerDS.DiskShelf by UpdateDataGridView.
  ''' </summary>
  Dim shelfTable As DataTable
  ''' <summary>
  ''' Declared WithEvents so that, once SetProject assigns it, every row change in the project's
  ''' DiskShelf table reaches myDiskShelfTable_RowChanged and refreshes the summary.
  ''' </summary>
  Private WithEvents myDiskShelfTable As FilerDataSet.DiskShelfDataTable
  Dim dvDisks As DataView
  ''' <summary>
  ''' True after a summary row is double-clicked: the next Add replaces that controller's shelves of
  ''' the chosen disk type instead of adding to them. A controller change resets it to False.
  ''' </summary>
  Dim SaveMode As Boolean = False

  Event Cleared(ByVal sender As Object, ByVal e As EventArgs)
  Event Updated(ByVal sender As Object, ByVal e As EventArgs)

#Region "Constructors"
  ''' <summary>
  ''' Builds the summary table's columns before binding it, so that the grid creates the matching
  ''' columns that the With blocks below then style by name.
  ''' </summary>
  Public Sub New()
    InitializeComponent()

    shelfTable = New DataTable("ShelfTableView")
    With shelfTable
      .Columns.Add("ClusterName", GetType(String))
      .Columns.Add("DiskModel", GetType(String))
      .Columns.Add("ConfiguredDisks", GetType(Long))
      .Columns.Add("ClusterID", GetType(Long))
      .Columns.Add("ShelfCount", GetType(Long))
      .Columns.Add("ShelfModel", GetType(String))
    End With
    DataGridView1.DataSource = shelfTable

    With DataGridView1.Columns("ClusterName")
      .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
      .HeaderText = "Contoller(s)"
      .DisplayIndex = 0
      .ReadOnly = True
    End With

    With DataGridView1.Columns("DiskModel")
      .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
      .HeaderText = "Disk Model"
      .DisplayIndex = 1
      .ReadOnly = True
    End With

    With DataGridView1.Columns("ConfiguredDisks")
      .AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
      .HeaderText = "Total Disks"
      .DisplayIndex = 3
      .ReadOnly = True
    End With

    With DataGridView1.Columns("ClusterID")
      .Visible = False
      .ReadOnly = True
    End With

    With DataGridView1.Columns("ShelfCount")
      .AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
      .HeaderText = "Total Shelves"
      .DisplayIndex = 2
      .Visible = True
      .ReadOnly = True
    End With

    With DataGridView1.Columns("ShelfModel")
      .AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
      .HeaderText = "Shelf Model"
      ' ShelfModel is given display index 2 after ShelfCount, so the order of these assignments
      ' decides which of the two columns appears first.
      .DisplayIndex = 2
      .Visible = True
      .ReadOnly = True
    End With

  End Sub
#End Region

#Region "Programatic Interface"

  ''' <summary>
  ''' Binds the controller list to the project's StorageSystem table and starts with no controller
  ''' selected. Attaching the DiskShelf table and the InitializationComplete handler lets the
  ''' summary be rebuilt once loading has finished.
  ''' </summary>
  Public Overrides Sub SetProject(ByRef proj As CalreRix.SDSProject)
    MyBase.SetProject(proj)
    With ComboBox_Controllers
      .DataSource = FilerDS.StorageSystem
      .DisplayMember = "ClusterName"
      .ValueMember = "ClusterID"
      .SelectedIndex = -1
    End With

    'Added to fix the driveam and diskshelf tables not getting updated because of race condition
    '[these two tables were being pushed to protected part/written at specific events so added itto the new method to fix it]
    myDiskShelfTable = FilerDS.DiskShelf
    AddHandler project.InitializationComplete, AddressOf ProjectInitDone

  End Sub

  ''' <summary>
  ''' Copies a summary row's disk type and shelf count into the inputs. The caller must already have
  ''' filled the disk list through the shelf type, or the disk type value cannot be selected.
  ''' </summary>
  Public Sub Populate(ByVal DiskSize As String, ByVal ShelfCount As Long)
    ASPEN_Util.SetComboBoxValue(ComboBox_DiskType, DiskSize)
    NumericUpDown_ShelfCount.Value = ShelfCount
  End Sub

  ''' <summary>
  ''' Counts the DiskShelf rows on one controller whose disk type matches. Each row is one shelf, so
  ''' the result is a shelf count.
  ''' </summary>
  Function GetCurrentShelfCount(ByVal ClusterID As Long, _
                                ByVal DiskType As String) As Long
    Dim count As Long = 0
    Dim row As FilerDataSet.DiskShelfRow
    For Each row In FilerDS.DiskShelf.Select("clusterid=" & ClusterID)
      If row.DiskType = DiskType Then
        count += 1
      End If
    Next
    Return count
  End Function

  ''' <summary>
  ''' Removes every shelf of this disk type on the controller, whatever its shelf model, and commits
  ''' the deletions before raising Updated.
  ''' </summary>
  Sub DeleteCurrentShelves(ByVal ClusterID As Long, _
                           ByVal DiskType As String)
    Dim row As FilerDataSet.DiskShelfRow
    For Each row In FilerDS.DiskShelf.Select("clusterid=" & ClusterID)
      If row.DiskType = DiskType Then
        row.Delete()
      End If
    Next
    FilerDS.DiskShelf.AcceptChanges()
    RaiseEvent Updated(Me, Nothing)
  End Sub

  ''' <summary>
  ''' Writes one DiskShelf row per shelf for the selected controller. In SaveMode the existing
  ''' shelves of that disk type are deleted first, so the spinner value becomes the new total
  ''' instead of an increment.
  ''' </summary>
  Sub MakeDataRows()
    Dim row As FilerDataSet.DiskShelfRow
    Dim DiskCount As Long = 0
    Dim r As Long = 0
    Dim sys As FilerDataSet.StorageSystemRow

    sys = FilerDS.StorageSystem.FindByClusterID(CInt(ComboBox_Controllers.SelectedValue))

    If SaveMode Then
      DeleteCurrentShelves(sys.ClusterID, ASPEN_Util.GetComboBoxValue(ComboBox_DiskType, "SDS_DriveName"))
    End If

    DiskCount = CLng(NumericUpDown_ShelfCount.Value)
    ' DiskCount holds the shelf spinner value, so a value of 3 writes three rows, each standing
    ' for one shelf.
    For r = 1 To DiskCount
      row = FilerDS.DiskShelf.NewDiskShelfRow
      row.DiskType = ComboBox_DiskType.SelectedValue
      ' For DS4243 the stored model depends on the disk type. A type containing "SSD" gives
      ' "DS4243 SSD", one containing "SAS" gives "DS4243 SAS", and anything else gives "DS4243
      ' SATA". Other shelf types are stored as chosen.
      If ASPEN_Util.GetComboBoxValue(ComboBox_ShelfType, Nothing) = "DS4243" Then
        If row.DiskType.Contains("SAS") Then
          row.ShelfModel = "DS4243 SAS"
        ElseIf row.DiskType.Contains("SSD") Then
          row.ShelfModel = "DS4243 SSD"
        Else
          row.ShelfModel = "DS4243 SATA"
        End If
      Else
        row.ShelfModel = ASPEN_Util.GetComboBoxValue(ComboBox_ShelfType, Nothing)
      End If

      ' The disks per shelf come from the slot count of the chosen shelf type, looked up by the
      ' combo text rather than the derived DS4243 model name.
      row.Disks = SynergyDataManager.getInstance.getDMShelf(ASPEN_Util.GetComboBoxValue(ComboBox_ShelfType, Nothing)).DriveSlotCount
      row.Cabinet = 0
      row.CabinetSlot = 0
      row.ShelfID = 0
      row.ClusterID = CInt(ComboBox_Controllers.SelectedValue)
      FilerDS.DiskShelf.AddDiskShelfRow(row)
    Next
    ' Committing leaves the rows in the Unchanged state; the summary has already been refreshed
    ' through the RowChanged handler.
    FilerDS.DiskShelf.AcceptChanges()
  End Sub

  ''' <summary>
  ''' Refreshes the caption and button for the current mode and raises Updated. It does nothing
  ''' while either combo has no items.
  ''' </summary>
  Public Sub UpdateMe()
    If ComboBox_Controllers.Items.Count = 0 Then
      Exit Sub
    End If
    If ComboBox_DiskType.Items.Count = 0 Then
      Exit Sub
    End If
    If SaveMode Then
      Button_AddShelves.Text = "Save Shelves"
      GroupBox6.Text = "Disk Loop - (" & _
        "Editing " & ASPEN_Util.GetComboBoxValue(ComboBox_DiskType, "SDS_DriveName") & _
        " on " & ASPEN_Util.GetComboBoxValue(ComboBox_Controllers, "ClusterName") & ")"
    Else
      GroupBox6.Text = "Disk Loop - (" & _
        "Adding to " & ASPEN_Util.GetComboBoxValue(ComboBox_Controllers, "ClusterName") & ")"
      Button_AddShelves.Text = "Add Shelves"
    End If

    ' With the spinner at zero there is nothing to add, so the button is disabled.
    If NumericUpDown_ShelfCount.Value = 0 Then
      Button_AddShelves.Enabled = False
    Else
      Button_AddShelves.Enabled = True
    End If
    RaiseEvent Updated(Me, Nothing)
  End Sub

  ''' <summary>
  ''' Rebuilds the summary from scratch by walking each controller's DiskShelf rows. Rows with the
  ''' same controller name, disk type and shelf model are merged: two shelves of 24 disks give one
  ''' line with ShelfCount 2 and ConfiguredDisks 48.
  ''' </summary>
  Sub UpdateDataGridView()
    Dim drv As DataRow
    Dim driveRows() As DataRow
    Dim clusterRow As FilerDataSet.StorageSystemRow
    Dim shelfRow As FilerDataSet.DiskShelfRow
    Dim disks As Long
    Dim shelfCount As Long
    Dim aDiskShelfON4ClusterLoc() As DataRow

    shelfTable.Clear()
    If shelfTable.Columns.Count = 0 Then Exit Sub

    For Each clusterRow In FilerDS.StorageSystem.Rows
      For Each shelfRow In FilerDS.DiskShelf.Select("clusterid=" & clusterRow.ClusterID)
        ' Looks for an existing summary line for this controller, disk type and shelf model
        ' combination.
        aDiskShelfON4ClusterLoc = shelfTable.Select("ClusterName = '" & clusterRow.ClusterName.Replace("'", "''") & "' AND DiskModel = '" & shelfRow.DiskType.Replace("'", "''") & "' And ShelfModel='" & shelfRow.ShelfModel.Replace("'", "''") & "'")

        If aDiskShelfON4ClusterLoc.Length = 0 Then
          drv = shelfTable.NewRow
          drv("ClusterName") = clusterRow.ClusterName
          drv("DiskModel") = shelfRow.DiskType
          drv("ConfiguredDisks") = shelfRow.Disks
          drv("ClusterID") = clusterRow.ClusterID
          drv("ShelfCount") = 1
          drv("ShelfModel") = shelfRow.ShelfModel
          shelfTable.Rows.Add(drv)
        Else
          disks = aDiskShelfON4ClusterLoc(0)("ConfiguredDisks")
          shelfCount = aDiskShelfON4ClusterLoc(0)("ShelfCount")
          aDiskShelfON4ClusterLoc(0)("ConfiguredDisks") = disks + shelfRow.Disks
          aDiskShelfON4ClusterLoc(0)("ShelfCount") = shelfCount + 1
          ' Commits the edited summary row so the table holds no pending changes.
          aDiskShelfON4ClusterLoc(0).AcceptChanges()
        End If
      Next
    Next

    UpdateRAWSpace() 'Update TextBox RawSpace

    ' Calling UpdateMe last raises Updated after both the grid and the raw space box reflect the
    ' new data.
    UpdateMe()

  End Sub
#End Region

#Region "Local GUI Events"

  ''' <summary>
  ''' Checks run in order: shelf type and controller chosen, shelf type supported by the controller,
  ''' Fabric MetroCluster disk limit, then the maximum shelf count. Rows are written only if all of
  ''' them pass.
  ''' </summary>
  Private Sub Button_AddShelves_Click(ByVal sender As Object, _
                                      ByVal e As EventArgs) _
                                      Handles Button_AddShelves.Click

    If ComboBox_ShelfType.SelectedIndex = -1 Then
      MsgBox("Please select Shelf Type", MsgBoxStyle.OkOnly, "Shelf Type")
      Exit Sub
    End If

    If ComboBox_Controllers.SelectedIndex = -1 Then
      MsgBox("Please select Controller", MsgBoxStyle.OkOnly, "Controller")
      Exit Sub
    End If

    Dim diskType As String = CStr(ComboBox_DiskType.SelectedValue)
    ' The controller row is fetched from the selected ClusterID and used by every support check
    ' below.
    Dim sys As FilerDataSet.StorageSystemRow = FilerDS.StorageSystem.FindByClusterID(CInt(ComboBox_Controllers.SelectedValue))

    If ASPEN_Util.GetComboBoxValue(ComboBox_ShelfType, Nothing).Contains("DS4243") AndAlso Not ASPEN_Util.IsDS4243Controller(sys) Then
      MsgBox("DS4243 is not supported!")
      Exit Sub
    End If

    If ASPEN_Util.GetComboBoxValue(ComboBox_ShelfType, Nothing).Contains("DS2246") AndAlso Not ASPEN_Util.IsDS2246Controller(sys) Then
      MsgBox("DS2246 is not supported!")
      Exit Sub
    End If

    If ASPEN_Util.GetComboBoxValue(ComboBox_ShelfType, Nothing).Contains("DS4486") AndAlso Not ASPEN_Util.IsDS4486Controller(sys) Then
      MsgBox("DS4486 is not supported!")
      Exit Sub
    End If

    If ASPEN_Util.GetComboBoxValue(ComboBox_ShelfType, Nothing).Contains("DS4246") AndAlso Not ASPEN_Util.IsDS4246Controller(sys) Then
      MsgBox("DS4246 is not supported!")
      Exit Sub
    End If

    ' Disks are counted at the slot count of the chosen shelf type for this check, so 3 shelves of
    ' 24 slots are tested as 72 disks.
    ' Controllers with a null FabricMetroCluster flag skip the check.
    If Not sys.IsFabricMetroClusterNull AndAlso sys.FabricMetroCluster AndAlso Not ASPEN_Util.CanDisksAddedToFMC(sys, CInt(NumericUpDown_ShelfCount.Value * SynergyDataManager.getInstance.getDMShelf(ASPEN_Util.GetComboBoxValue(ComboBox_ShelfType, Nothing)).DriveSlotCount)) Then
      MsgBox("Disk shelves can not be added because number of disks exceed maximum number of disks Fabric MetroCluster can support!")
      Exit Sub
    End If

    If Not CheckMaxShelfCount(CStr(ComboBox_ShelfType.SelectedItem)) Then
      Exit Sub
    End If

    MakeDataRows()
    UpdateMe()

  End Sub

  ''' <summary>
  ''' Choosing a controller leaves edit mode and refreshes the raw space. The disk list is reloaded
  ''' because the available drives depend on the controller's model and ONTAP version.
  ''' </summary>
  Private Sub ComboBox_Controllers_SelectedIndexChanged(ByVal sender As Object, _
                                                        ByVal e As EventArgs) _
                                                        Handles ComboBox_Controllers.SelectedIndexChanged

    If Not ComboBox_Controllers.SelectedItem Is Nothing Then
      UpdateRAWSpace()
      SaveMode = False
      UpdateMe()
      FillDrive()
    End If

  End Sub

  ''' <summary>
  ''' Fills the disk list from the controller's model, ONTAP version and the chosen shelf type. It
  ''' needs a shelf type; if the lookup throws, an invalid platform message is shown and the
  ''' previous list stays bound.
  ''' </summary>
  Private Sub FillDrive()
    If Not (ComboBox_ShelfType.SelectedItem Is Nothing) Then
      Dim model As String = FilerDS.StorageSystem.FindByClusterID(ComboBox_Controllers.SelectedValue).Model
      Dim ontapVersion As String = FilerDS.StorageSystem.FindByClusterID(ComboBox_Controllers.SelectedValue).ONTAPVersion

      Try
        dvDisks = SynergyDataManager.getInstance.getDiskDriveDataViewByShelf(model, ontapVersion, ComboBox_ShelfType.SelectedItem.ToString)
        ComboBox_DiskType.DataSource = dvDisks
        ComboBox_DiskType.DisplayMember = "SDS_DriveName"
        ComboBox_DiskType.ValueMember = "SDS_DriveName"
      Catch ex As Exception
        MsgBox(ASPEN_Util.GetInvalidPlatformOSCombinationMessage(model, ontapVersion), MsgBoxStyle.OkOnly, ASPEN_Util.GetInvalidPlatformOSCombinationTitle)
      End Try
    End If
  End Sub


  Private Sub ComboBox_DiskType_SelectedIndexChanged(ByVal sender As Object, _
                                                     ByVal e As EventArgs) _
                                                     Handles ComboBox_DiskType.SelectedIndexChanged

    If Not ComboBox_DiskType.SelectedValue Is Nothing Then
      UpdateMe()
    End If

  End Sub

  ''' <summary>
  ''' Keeps the button's enabled state in step with the spinner, since a zero count disables it.
  ''' </summary>
  Private Sub NumericUpDown_ShelfCount_ValueChanged(ByVal sender As Object, _
                                                    ByVal e As EventArgs) _
                                                    Handles NumericUpDown_ShelfCount.ValueChanged

    UpdateMe()

  End Sub

  ''' <summary>
  ''' The drives offered depend on the shelf type, so the disk list is rebuilt whenever it changes.
  ''' </summary>
  Private Sub ComboBox_ShelfType_SelectedIndexChanged(ByVal sender As Object, _
                                                      ByVal e As EventArgs) _
                                                      Handles ComboBox_ShelfType.SelectedIndexChanged

    FillDrive()

  End Sub


#End Region

#Region "Local Events"
  ''' <summary>
  ''' Skipped while the project is still loading, when ProjectInitDone rebuilds the summary once
  ''' instead of once per row.
  ''' </summary>
  Private Sub myDiskShelfTable_RowChanged(ByVal sender As Object, ByVal e As CalreRix.FilerDataSet.DiskShelfRowChangeEvent) Handles myDiskShelfTable.DiskShelfRowChanged
    If project.initializing Then Exit Sub
    UpdateDataGridView()

  End Sub


#End Region

#Region "Local Functions and Methods"
  ''' <summary>
  ''' Shows the raw space text for the selected controller; the box is left unchanged when no
  ''' controller is selected.
  ''' </summary>
  Private Sub UpdateRAWSpace()
    Dim RAWSpace As Long = 0

    If Not ComboBox_Controllers.SelectedValue Is Nothing Then
      TextBox_RAWSpace.Text = helper.getClusterRAWSpaceInFormattedStr_TB(CInt(ComboBox_Controllers.SelectedValue))
    End If

  End Sub

#End Region

  ''' <summary>
  ''' Loads the selected summary row back into the inputs for editing. SaveMode is set only after
  ''' the combos are set, because selecting a controller runs its handler, which turns SaveMode off.
  ''' </summary>
  Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
    'GOP-239
    If DataGridView1.SelectedRows.Count = 1 Then
      Dim sys As Long = DataGridView1.SelectedRows(0).Cells("ClusterID").Value
      Dim controllerName As String = FilerDS.StorageSystem.FindByClusterID(sys).ClusterName
      Dim shelfName As String = DataGridView1.SelectedRows(0).Cells("ShelfModel").Value
      ' Stored DS4243 models carry a disk suffix; the shelf type list holds only "DS4243".
      If shelfName.StartsWith("DS4243 ") Then shelfName = "DS4243"

      ASPEN_Util.SetComboBoxValue(ComboBox_Controllers, controllerName)
      ' Setting the shelf type reloads the disk list through FillDrive, which must happen before
      ' Populate selects the disk type.
      ASPEN_Util.SetComboBoxValue(ComboBox_ShelfType, shelfName)
      Populate(DataGridView1.SelectedRows(0).Cells("DiskModel").Value, DataGridView1.SelectedRows(0).Cells("ShelfCount").Value)
      SaveMode = True
      UpdateMe()
    End If

  End Sub

  ''' <summary>
  ''' Starts with no shelf type and no controller selected, so the user has to pick both before
  ''' adding.
  ''' </summary>
  Private Sub UserControl_DiskShelves_Lite_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ComboBox_ShelfType.SelectedIndex = -1
    ComboBox_Controllers.SelectedIndex = -1
  End Sub

  ''' <summary>
  ''' Deletes the DiskShelf rows behind each selected summary line, matching controller, disk type
  ''' and shelf model. This is narrower than DeleteCurrentShelves, which matches on disk type alone.
  ''' </summary>
  Private Sub deleteShelves(ByVal sender As Object, ByVal e As System.EventArgs) _
                                              Handles Button_deleteShelves.Click
    Try
      For Each dr As DataGridViewRow In DataGridView1.SelectedRows
        Dim clusterId As Integer = dr.Cells("ClusterID").Value
        Dim diskModel As String = dr.Cells("DiskModel").Value
        Dim shelfModel As String = dr.Cells("ShelfModel").Value

        ' Remove corresponding disk shelf rows from the table
        For Each row As FilerDataSet.DiskShelfRow In FilerDS.DiskShelf.Select("clusterID = " & clusterId)
          If row.DiskType = diskModel AndAlso row.ShelfModel = shelfModel Then
            row.Delete()
          End If
        Next

        ' Remove the row in the DataGridView (control)
        DataGridView1.Rows.RemoveAt(dr.Index)
      Next

      ' Save changes in the table
      FilerDS.DiskShelf.AcceptChanges()

    Catch ex As Exception
      ' Any failure while deleting is reported with a generic message instead of being thrown to
      ' the caller.
      MessageBox.Show("An internal error occur in the system, Save the project, Close and reopen. If the problem persists, please contact Synergy support team")
    End Try
  End Sub
  Private Sub UserControl_DiskShelves_Lite_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
  End Sub
  ''' <summary>
  ''' Empties the summary so that no shelves from the closed project stay on screen.
  ''' </summary>
  Protected Overrides Sub ProjectClosedHandler(ByVal sender As Object, ByVal e As EventArgs)
    MyBase.ProjectClosedHandler(sender, e)
    shelfTable.Clear()
  End Sub

  ''' <summary>
  ''' Runs once when the project signals that initialization is complete, filling the summary that
  ''' the RowChanged handler skipped while loading.
  ''' </summary>
  Sub ProjectInitDone()
    UpdateDataGridView()
  End Sub

  ''' <summary>
  ''' Returns False, after showing a message, when the existing shelves plus the requested ones
  ''' would exceed the limit for this model, ONTAP version and shelf type.
  ''' </summary>
  Private Function CheckMaxShelfCount(ByVal ShelfName As String) As Boolean

    ' The LIKE pattern counts every row in the DiskShelf table, on the selected controller, whose
    ' shelf model contains the name, so "DS4243" matches the SAS, SSD and SATA variants alike.
    Dim currentCount As Integer = FilerDS.DiskShelf.Select("clusterid=" & CInt(ComboBox_Controllers.SelectedValue) & " AND ShelfModel like '%" & ShelfName & "%'").Length
    Dim maxCount As Integer = 0
    Dim msg As String
    Dim storageRow As FilerDataSet.StorageSystemRow = helper.GetStorageSystemRowByClusterID(ComboBox_Controllers.SelectedValue)

    Try
      ' A failed limit lookup is treated as an unsupported platform and operating system
      ' combination, and no shelves are added.
      maxCount = SynergyDataManager.getInstance.getMaxShelfCount(storageRow.Model, storageRow.ONTAPVersion, ShelfName)

    Catch ex As Exception
      MsgBox(ASPEN_Util.GetInvalidPlatformOSCombinationMessage(storageRow.Model, storageRow.ONTAPVersion), MsgBoxStyle.OkOnly, ASPEN_Util.GetInvalidPlatformOSCombinationTitle)
      Return False
    End Try

    Dim diskType As String = CStr(ComboBox_DiskType.SelectedValue)

    ' In SaveMode the shelves of this disk type are replaced, so they are not counted.
    If SaveMode Then
      For Each row As FilerDataSet.DiskShelfRow In FilerDS.DiskShelf.Select("clusterid=" & CInt(ComboBox_Controllers.SelectedValue) & " AND ShelfModel like '%" & ShelfName & "%'")
        If row.DiskType = diskType Then currentCount -= 1
      Next
    End If

    currentCount += NumericUpDown_ShelfCount.Value ' Count the ones being added also


    ' Example: 5 shelves exist, 3 are requested and the limit is 6. The total of 8 is over 6, so
    ' the request is refused.
    If currentCount > maxCount Then

      msg = storageRow.Model & " + " & storageRow.ONTAPVersion & " only supports a maximum of " & maxCount & " " & ShelfName & " Shelves. No more " & ShelfName & " shelves can be added to this controller"

      MessageBox.Show(msg, "Maximum Shelf Count Reached")

      Return False

    End If

    Return True

  End Function

End Class
