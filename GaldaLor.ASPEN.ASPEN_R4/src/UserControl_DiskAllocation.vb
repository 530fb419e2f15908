Imports GaldaLor.Synergy.Data
Imports GaldaLor.Synergy.Data.DM
Imports GaldaLor.Synergy.Data.BL

Imports System.Data
Imports CalreRix
Imports CalreRix.ASPEN_Util
Imports Model.Things
Imports System.Collections.Generic
Imports System.Runtime.InteropServices
Imports GaldaLor.Synergy.Utility.PersistentStorage
Imports Syncfusion.Windows.Forms.Tools

''' <summary>
''' User control that shows, for one storage system picked in the combo box, per-disk-model counts
''' for the primary and partner controllers and the disks still unassigned, and lets the user move
''' counts between them by hand or with the auto-allocate buttons; every change goes through
''' UpdateDiskAssignments, which rewrites a DiskAllocation row and rebuilds the grids with Populate.
''' </summary>
Public Class UserControl_DiskAllocation
    Inherits SDSBaseUserControl

    ''' <summary>
    ''' ClusterID of the storage system currently shown, or -1 when nothing is selected; Populate
    ''' sets it and the row-change handlers compare against it so that only edits to this system
    ''' trigger a refresh.
    ''' </summary>
    Public CurrentRecordID As Long = -1
    ''' <summary>
    ''' FilerIDs of the shown system's controllers, set by Populate and used by the add and remove
    ''' buttons; partnerID is -1 when the system is not clustered.
    ''' </summary>
    Private primaryID As Long
    Private partnerID As Long
    Private WithEvents myDiskAllocationTable As FilerDataSet.DiskAllocationDataTable
    Public Event Updated(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' Bold marks the label of the grid the user last clicked (the source of the next add or
    ''' remove); the regular font resets the other two labels.
    ''' </summary>
    Private boldfont As New Font("Microsoft San Serif", 8.25, System.Drawing.FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
    Private newfont As New Font("Microsoft San Serif", 8.25, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
    Private WithEvents myDiskShelfTable As FilerDataSet.DiskShelfDataTable

    ''' <summary>
    ''' Each add and remove button shares one green-arrow image list: indexes 0 and 3 are the normal
    ''' right and left arrows, 2 and 5 their highlighted forms, so entering swaps to the highlight
    ''' and leaving swaps back.
    ''' </summary>
    Private Sub ButtonAdv_PrimaryAdd_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonAdv_PrimaryAdd.MouseEnter
        ButtonAdv_PrimaryAdd.ImageIndex = 5
    End Sub

    Private Sub ButtonAdv_PrimaryAdd_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonAdv_PrimaryAdd.MouseLeave
        ButtonAdv_PrimaryAdd.ImageIndex = 3
    End Sub

    Private Sub ButtonAdv_PrimaryRemove_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonAdv_PrimaryRemove.MouseEnter
        ButtonAdv_PrimaryRemove.ImageIndex = 2
    End Sub

    Private Sub ButtonAdv_PrimaryRemove_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonAdv_PrimaryRemove.MouseLeave
        ButtonAdv_PrimaryRemove.ImageIndex = 0
    End Sub

    ''' <summary>
    ''' Partner buttons point the other way from the primary ones because the partner grid sits to
    ''' the right of the unassigned grid.
    ''' </summary>
    Private Sub ButtonAdv_PartnerRemove_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonAdv_PartnerRemove.MouseEnter
        ButtonAdv_PartnerRemove.ImageIndex = 5
    End Sub

    Private Sub ButtonAdv_PartnerRemove_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonAdv_PartnerRemove.MouseLeave
        ButtonAdv_PartnerRemove.ImageIndex = 3
    End Sub

    Private Sub ButtonAdv_PartnerAdd_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonAdv_PartnerAdd.MouseEnter
        ButtonAdv_PartnerAdd.ImageIndex = 2
    End Sub

    Private Sub ButtonAdv_PartnerAdd_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonAdv_PartnerAdd.MouseLeave
        ButtonAdv_PartnerAdd.ImageIndex = 0
    End Sub

    ''' <summary>
    ''' Each Add button occupies the same spot as its Remove button, so bringing the Add buttons to
    ''' the front makes adding from the unassigned grid the default action.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ButtonAdv_PrimaryAdd.BringToFront()
        ButtonAdv_PartnerAdd.BringToFront()
    End Sub


    ''' <summary>
    ''' Binds the combo box to the storage-system table with nothing selected, and assigns the
    ''' WithEvents table fields so that their row-change handlers below start receiving events.
    ''' </summary>
    Public Overrides Sub SetProject(ByRef proj As SDSProject)
        MyBase.SetProject(proj)
        With ComboBox_Controllers
            .DataSource = FilerDS.StorageSystem
            .DisplayMember = "ClusterName"
            .ValueMember = "ClusterID"
            .SelectedIndex = -1

        End With
        myDiskAllocationTable = FilerDS.DiskAllocation
        myAggrTable = FilerDS.Aggregate
        myDiskShelfTable = FilerDS.DiskShelf
        myRaidGroupDiskTable = FilerDS.RaidGroupDisks
        'Data is loaded.  Now add the data handling event handlers:

        AddHandler project.InitializationComplete, AddressOf ProjectInitDone
    End Sub
    ''' <summary>
    ''' Detaches the selection handler before resetting SelectedIndex to -1, so clearing the form
    ''' does not call Populate against a closed project.
    ''' </summary>
    Protected Overrides Sub ProjectClosedHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.ProjectClosedHandler(sender, e)
        RemoveHandler ComboBox_Controllers.SelectedIndexChanged, AddressOf ComboBox_Controllers_SelectedIndexChanged

        'clear the form
        DataGridView_Partner.Rows.Clear()
        DataGridView_Primary.Rows.Clear()
        DataGridView_Unassigned.Rows.Clear()
        ComboBox_Controllers.SelectedIndex = -1
    End Sub
    ''' <summary>
    ''' Selecting an unassigned model puts both Add buttons on top and caps both count spinners at
    ''' that model's Qty; clearing the other grids' selection keeps the unassigned grid the only
    ''' source that GetDiskTypeSelected will find.
    ''' </summary>
    Private Sub DataGridView_Unassigned_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView_Unassigned.CellClick
        If DataGridView_Unassigned.SelectedRows.Count = 0 Then Exit Sub
        ButtonAdv_PrimaryAdd.BringToFront()
        ButtonAdv_PartnerAdd.BringToFront()
        Dim count As Long = CLng(DataGridView_Unassigned.SelectedRows(0).Cells(1).Value)
        UpdateNumericCounts(count)
        Label_Primary.Font = newfont
        Label_Partner.Font = newfont
        Label1.Font = boldfont
        DataGridView_Primary.ClearSelection()
        DataGridView_Partner.ClearSelection()
    End Sub

    ''' <summary>
    ''' Selecting a primary row shows the primary Remove button and caps the spinners at that row's
    ''' Assigned count, so a removal can never take more disks than are assigned.
    ''' </summary>
    Private Sub DataGridView_Primary_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView_Primary.CellClick
        If DataGridView_Primary.SelectedRows.Count = 0 Then Exit Sub
        ButtonAdv_PrimaryRemove.BringToFront()
        ButtonAdv_PrimaryRemove.Visible = True
        Label_Primary.Font = boldfont
        Label_Partner.Font = newfont
        Label1.Font = newfont
        Dim count As Long = CLng(DataGridView_Primary.SelectedRows(0).Cells(1).Value)
        UpdateNumericCounts(count)
        DataGridView_Partner.ClearSelection()
        DataGridView_Unassigned.ClearSelection()
    End Sub

    ''' <summary>
    ''' Same as the primary handler, but for the partner grid and the partner Remove button.
    ''' </summary>
    Private Sub DataGridView_Partner_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView_Partner.CellClick
        If DataGridView_Partner.SelectedRows.Count = 0 Then Exit Sub
        ButtonAdv_PartnerRemove.BringToFront()
        ButtonAdv_PartnerRemove.Visible = True
        Label_Primary.Font = newfont
        Label_Partner.Font = boldfont
        Label1.Font = newfont
        Dim count As Long = CLng(DataGridView_Partner.SelectedRows(0).Cells(1).Value)
        UpdateNumericCounts(count)
        DataGridView_Primary.ClearSelection()
        DataGridView_Unassigned.ClearSelection()
    End Sub

    Private Sub ComboBox_Controllers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Populate()
    End Sub

    ''' <summary>
    ''' Rebuilds all three grids from the dataset for the selected storage system; called on
    ''' selection change and after every assignment or relevant table edit.
    ''' </summary>
    Public Sub Populate()

        Dim unassignedDict As New Dictionary(Of String, Long)
        Dim assignedDict As New Dictionary(Of String, Long)

        Dim assigned As Long = 0
        Dim cdp As String = ""

        ' No selection: empty the grids, reset titles and mark nothing as shown.
        If ComboBox_Controllers.SelectedValue Is Nothing Then


            'clear the form
            DataGridView_Partner.Rows.Clear()
            DataGridView_Primary.Rows.Clear()
            DataGridView_Unassigned.Rows.Clear()
            assignedDict.Clear()
            GroupBox_PrimaryFiler.Text = "Primary Controller"
            GroupBox_PartnerFiler.Text = "Partner Controller"
            CurrentRecordID = -1
            Exit Sub
        End If

        ' Assumes the selected ClusterID exists in the storage-system table.
        With FilerDS.StorageSystem.FindByClusterID(CInt(ComboBox_Controllers.SelectedValue))

            Dim clustered As Boolean = .Clustered
            CurrentRecordID = .ClusterID
            primaryID = .PrimaryFilerID
            If clustered Then
                partnerID = .PartnerFilerID
            Else
                partnerID = -1
            End If

            Dim partner As FilerDataSet.FilerRow = Nothing

            ' If the primary or (for a clustered system) the partner filer row is missing, the
            ' method returns before the grids are cleared, so they keep whatever they showed
            ' before.
            Dim primary As FilerDataSet.FilerRow = FilerDS.Filer.FindByFilerID(primaryID)
            If primary Is Nothing Then
                Exit Sub
            End If

            Label_Primary.Text = "Controller: " & primary.Hostname
            If clustered Then
                partner = FilerDS.Filer.FindByFilerID(partnerID)
                If partner Is Nothing Then
                    Exit Sub
                Else
                    Label_Partner.Text = "Controller: " & partner.Hostname
                End If
            Else
                Label_Partner.Text = "Controller: "
            End If


        

            'clear the form
            DataGridView_Partner.Rows.Clear()
            DataGridView_Primary.Rows.Clear()
            DataGridView_Unassigned.Rows.Clear()
            assignedDict.Clear()
            GroupBox_PrimaryFiler.Text = "Primary Controller" & " - " & primary.Hostname
            If clustered Then
                GroupBox_PartnerFiler.Text = "Partner Controller" & " - " & partner.Hostname
            Else
                GroupBox_PartnerFiler.Text = "Partner Controller"
            End If

            'Need to load primary disks first
            'getting the classed which seats are allocated
            Dim Dict_DiskAllocationRows As FilerDataSet.DiskAllocationRow() = _
                        CType(FilerDS.DiskAllocation.Select("FilerID = " & primaryID), FilerDataSet.DiskAllocationRow())

            ' assignedDict collects the total assigned per disk model across both controllers; Add
            ' throws on a second row of the same model, so each filer is expected to have one
            ' DiskAllocation row per disk type.
            For Each iDiskAllocationRow As FilerDataSet.DiskAllocationRow In Dict_DiskAllocationRows
                Me.DataGridView_Primary.Rows.Add(iDiskAllocationRow.DiskType, iDiskAllocationRow.DisksAssigned, _
                    iDiskAllocationRow.DisksAllocated, iDiskAllocationRow.Spares)

                assignedDict.Add(iDiskAllocationRow.DiskType, iDiskAllocationRow.DisksAssigned) 'Add the orginal results back

            Next

            'getting the classed dicts which seats can be allocated.

            GroupBox_PartnerFiler.Enabled = clustered

            If clustered Then

                Dim Dict_DiskAllocationRows_partner As FilerDataSet.DiskAllocationRow() = _
                                    CType(FilerDS.DiskAllocation.Select("FilerID = " & partnerID), FilerDataSet.DiskAllocationRow())

                ' The partner counts are summed into the primary totals; TryGetValue leaves
                ' assigned at 0 for a model the primary does not have.
                For Each iDiskAllocationRow As FilerDataSet.DiskAllocationRow In Dict_DiskAllocationRows_partner
                    Me.DataGridView_Partner.Rows.Add(iDiskAllocationRow.DiskType, iDiskAllocationRow.DisksAssigned, iDiskAllocationRow.DisksAllocated, iDiskAllocationRow.Spares)
                    assigned = 0
                    assignedDict.TryGetValue(iDiskAllocationRow.DiskType, assigned)
                    assignedDict(iDiskAllocationRow.DiskType) = assigned + iDiskAllocationRow.DisksAssigned
                Next
            End If

            ' GetUnassignedDict returns the total disks per model in the system, so unassigned =
            ' total minus assigned on both controllers; for example 48 total, 20 on the primary
            ' and 10 on the partner show 18. The result is not clamped and can show a negative
            ' number.
            unassignedDict = GetUnassignedDict(.ClusterID)

            For Each kvp As KeyValuePair(Of String, Long) In unassignedDict
                Dim tmp As Long = 0
                assignedDict.TryGetValue(kvp.Key, tmp)
                Me.DataGridView_Unassigned.Rows.Add(kvp.Key, kvp.Value - tmp)
            Next

            DataGridView_Partner.ClearSelection()
            DataGridView_Unassigned.ClearSelection()
            DataGridView_Primary.ClearSelection()

        End With


    End Sub

    ''' <summary>
    ''' Both spinners get the same upper bound, the count column of the row just clicked; WinForms
    ''' lowers a spinner's Value if it is above the new Maximum.
    ''' </summary>
    Private Sub UpdateNumericCounts(ByVal count As Long)
        With NumericUpDownExt_PrimaryCount
            .Minimum = 0
            .Maximum = count
        End With
        With NumericUpDownExt_PartnerCount
            .Minimum = 0
            .Maximum = count
        End With
    End Sub

    ''' <summary>
    ''' Removing passes a negative count, so UpdateDiskAssignments subtracts it from the primary's
    ''' assigned total.
    ''' </summary>
    Private Sub ButtonAdv_PrimaryRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdv_PrimaryRemove.Click
        Dim count As Long = 0
        Dim diskType As String = GetDiskTypeSelected(DataGridView_Primary)
        If diskType Is Nothing Then Return
        count = CLng(NumericUpDownExt_PrimaryCount.Value)
        UpdateDiskAssignments(primaryID, diskType, 0 - count)
    End Sub

    ''' <summary>
    ''' Disks are added to a controller from the model selected in the unassigned grid, using the
    ''' count in that controller's own spinner.
    ''' </summary>
    Private Sub ButtonAdv_PartnerAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdv_PartnerAdd.Click
        Dim count As Long = 0
        Dim diskType As String = GetDiskTypeSelected(DataGridView_Unassigned)
        If diskType Is Nothing Then Return
        count = CLng(NumericUpDownExt_PartnerCount.Value)
        UpdateDiskAssignments(partnerID, diskType, count)
    End Sub

    Private Sub ButtonAdv_PrimaryAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdv_PrimaryAdd.Click
        Dim count As Long = 0
        Dim diskType As String = GetDiskTypeSelected(DataGridView_Unassigned)
        If diskType Is Nothing Then Return
        count = CLng(NumericUpDownExt_PrimaryCount.Value)
        Console.WriteLine("Primary Add: " & diskType & " (" & count & ")")
        UpdateDiskAssignments(primaryID, diskType, count)
    End Sub

    Private Sub ButtonAdv_PartnerRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdv_PartnerRemove.Click
        Dim count As Long = 0
        count = CLng(NumericUpDownExt_PartnerCount.Value)
        Dim diskType As String = GetDiskTypeSelected(DataGridView_Partner)
        If diskType Is Nothing Then Return
        UpdateDiskAssignments(partnerID, diskType, 0 - count)
    End Sub

    ''' <summary>
    ''' Adds DiskCount (negative to remove) to DisksAssigned of the single DiskAllocation row for
    ''' this controller and model, e.g. 10 assigned and a removal of 3 leave 7; the dialog appears
    ''' whenever the row count is not exactly one, including zero.
    ''' </summary>
    Private Sub UpdateDiskAssignments(ByVal ControllerID As Long, ByVal DiskType As String, ByVal DiskCount As Long)

        Dim currentAssignedCount As Long

        Dim assignedCount As Long = DiskCount

        If currentAssignedCount < 0 Then currentAssignedCount = 0

        Dim diskAlloc() As FilerDataSet.DiskAllocationRow = _
        CType(FilerDS.DiskAllocation.Select("FilerID = " & ControllerID & " AND DiskType = '" & DiskType & "'"), FilerDataSet.DiskAllocationRow())

        If diskAlloc.Length <> 1 Then
            MsgBox("Too many DiskAllocation Rows (" & diskAlloc.Length & ") for " & _
                    "Controller '" & helper.GetHostnamebyFilerID(CStr(ControllerID)) & "' for Disk Model: " & DiskType)
            Exit Sub
        End If

        Dim d As FilerDataSet.DiskAllocationRow = diskAlloc(0)

        currentAssignedCount = d.DisksAssigned
        d.DisksAssigned = assignedCount + currentAssignedCount
        ' AcceptChanges raises a Commit row event, which the DiskAllocation handler below ignores,
        ' so the only refresh is the explicit Populate that follows.
        d.AcceptChanges()
        Populate()
        ' Lets the hosting form know assignments changed after every manual or automatic update.
        RaiseEvent Updated(Me, Nothing)
    End Sub

    ''' <summary>
    ''' Returns the disk model in the first column of the grid's selected row, or Nothing after
    ''' telling the user which table needs a selection; the grid name only picks the table name for
    ''' the prompt.
    ''' </summary>
    Public Function GetDiskTypeSelected(ByVal GridView As DataGridView) As String
        Dim DiskType As String

        Dim TableName As String

        Select Case GridView.Name

            Case "DataGridView_Unassigned"
                TableName = "Unassigned"
            Case "DataGridView_Partner"
                TableName = "Partner"
            Case "DataGridView_Primary"
                TableName = "Primary"
            Case Else
                TableName = "Unassigned"
        End Select

        If GridView.SelectedRows.Count = 0 Then
            MsgBox("Please select a disk drive model from the " & TableName & " table.", MsgBoxStyle.Information, "Please select a disk drive model.")
            Return Nothing
        Else
            DiskType = CType(GridView.SelectedRows(0).Cells(0).Value, String)
            Return DiskType
        End If

    End Function

    Private Sub UserControl_DiskAllocation_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If ComboBox_Controllers.Items.Count = 0 Then
            ComboBox_Controllers.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' Auto-allocates with a fixed two spares per disk model; does nothing when no storage system
    ''' is selected.
    ''' </summary>
    Private Sub Button_AutoAllocate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_AutoAllocate2.Click
        'action check
        If ComboBox_Controllers.SelectedValue Is Nothing Then
            Return
        End If
        AutoAllocate(ComboBox_Controllers.SelectedValue, 2)
    End Sub

    ''' <summary>
    ''' For each controller and each disk model with allocated disks, sets assigned = allocated +
    ''' spares by adding (new spares - current spares) to DisksAssigned; e.g. 20 allocated, 1
    ''' current spare and policy 2 adds 1. The default -1 selects the balanced spare count instead
    ''' of a fixed one.
    ''' </summary>
    Public Sub AutoAllocate(ByVal StorageSystemID As Long, Optional ByVal numberOfSpareAssigned As Integer = -1)
        Dim isfas2000 As Boolean

        Dim storagesystem As FilerDataSet.StorageSystemRow = FilerDS.StorageSystem.FindByClusterID(StorageSystemID)
        Dim unassignedDict As Dictionary(Of String, Long) = GetUnassignedDict(StorageSystemID)

        For Each filer As FilerDataSet.FilerRow In storagesystem.GetFilerRows
            ' The flag becomes true when the system has an onboard disk type and no disk shelves;
            ' once set it stays true for the rest of the loop.
            If Not filer.StorageSystemRow.IsFAS2000OnboardDiskTypeNull AndAlso filer.StorageSystemRow.GetDiskShelfRows.Length = 0 Then
                isfas2000 = True
            End If
            'get num of spares
            Dim raidGroupCount As Integer = 0

            Dim aggrRows = filer.GetAggregateRows
            ' raidGroupCount ends up as the total RAID group count of all aggregates in the list, or 0 when the
            ' controller has none.
            For Each aggr As FilerDataSet.AggregateRow In aggrRows
                raidGroupCount += aggr.GetRaidGroupRows.Length
            Next

            For Each diskAlloc As FilerDataSet.DiskAllocationRow In filer.GetDiskAllocationRows
                Dim SpareDisks As Long
                If diskAlloc.DisksAllocated <> 0 Then

                    If numberOfSpareAssigned = -1 Then
                        ' getTR3838NumberOfBalancedSpareDisks derives the spare count from the
                        ' allocated disks, the RAID group count and the onboard-only flag.
                        SpareDisks = getTR3838NumberOfBalancedSpareDisks(diskAlloc.DisksAllocated, raidGroupCount, isfas2000)
                    Else
                        SpareDisks = numberOfSpareAssigned
                    End If

                    If Not unassignedDict.ContainsKey(diskAlloc.DiskType) Then
                        MsgBox("No enough " & diskAlloc.DiskType & " to assign to " & filer.Hostname)
                        Exit Sub
                    Else
                        ' unassignedDict is one running budget shared by both controllers, so the
                        ' partner only gets what the primary left; e.g. 48 disks, primary taking
                        ' 20 + 2 leaves 26 for the partner. The first shortage shows a message and
                        ' stops, keeping updates already made.
                        If unassignedDict(diskAlloc.DiskType) >= diskAlloc.DisksAllocated + SpareDisks Then
                            If diskAlloc.DisksAllocated > 0 Then
                                UpdateDiskAssignments(filer.FilerID, diskAlloc.DiskType, -diskAlloc.Spares + SpareDisks)
                            End If
                            unassignedDict(diskAlloc.DiskType) -= (diskAlloc.DisksAllocated + SpareDisks)
                        Else
                            MsgBox("No enough " & diskAlloc.DiskType & " to assign to " & filer.Hostname)
                            Exit Sub
                        End If
                    End If

                End If

            Next

        Next

    End Sub

    ''' <summary>
    ''' Looks up the single DiskAllocation row for a filer and disk model, returning Nothing after a
    ''' message when the match count is not exactly one.
    ''' </summary>
    Public Function GetDiskAllocationRow(ByVal FilerID As Long, ByVal DiskType As String) As FilerDataSet.DiskAllocationRow
        Dim DiskAllocationRow As FilerDataSet.DiskAllocationRow

        Dim diskAlloc() As FilerDataSet.DiskAllocationRow = CType(FilerDS.DiskAllocation.Select("FilerID = " & FilerID & " AND DiskType = '" & DiskType & "'"), FilerDataSet.DiskAllocationRow())

        If diskAlloc.Length <> 1 Then
            MsgBox("Too many DiskAllocation Rows (" & diskAlloc.Length & ") for " & _
                "Controller '" & helper.GetHostnamebyFilerID(CStr(FilerID)) & "' for Disk Model: " & DiskType)
            Return Nothing
        End If

        DiskAllocationRow = diskAlloc(0)

        Return DiskAllocationRow

    End Function

    ''' <summary>
    ''' Sums the Disks of every shelf in the storage system by disk model, e.g. shelves of 24 and 12
    ''' of one model give 36, then adds the onboard disk count for embedded platform models under
    ''' the onboard disk type.
    ''' </summary>
    Public Function GetUnassignedDict(ByVal storagesystemID As Long) As Dictionary(Of String, Long)
        'returns a dictionary which contains unassigned disk and its count of one particular storage system 
        Dim unassignedDicts As New Dictionary(Of String, Long)
        Dim unassigned As Long = 0
        Dim dt1 As String = ""
        'get ids of storagesystem row
        Dim myStorageChild As FilerDataSet.StorageSystemRow = FilerDS.StorageSystem.FindByClusterID(storagesystemID)

        For Each ds As FilerDataSet.DiskShelfRow In FilerDS.DiskShelf.Select("clusterid = " & storagesystemID)

            unassigned = 0

            Dim disks As Long = ds.Disks
            dt1 = ds.DiskType

            If unassignedDicts.TryGetValue(dt1, unassigned) Then
                unassignedDicts(dt1) = unassigned + disks
            Else
                unassignedDicts.Add(dt1, disks)
            End If
        Next

        unassigned = 0
        ' Any exception from the platform lookup is swallowed, leaving the shelf totals alone in
        ' the result.
        Try
            Dim embeddedPlatform As GaldaLor.Synergy.Data.DM.PlatformModelRow = SynergyDataManager.getInstance.getGaldaLorPlatform(CType(myStorageChild.Model, String))
            If Not embeddedPlatform Is Nothing AndAlso GaldaLor.Synergy.Data.ExtendsPlatformModelRow.IsEmbedded(embeddedPlatform) _
                Then
                dt1 = myStorageChild.FAS2000OnboardDiskType
                If Not dt1 Is Nothing AndAlso unassignedDicts.TryGetValue(dt1, unassigned) Then
                    unassignedDicts(myStorageChild.FAS2000OnboardDiskType) = CLng(myStorageChild.FAS2000DiskCount + unassigned)
                Else
                    unassignedDicts.Add(myStorageChild.FAS2000OnboardDiskType, CLng(myStorageChild.FAS2000DiskCount))
                End If
            End If
        Catch ex As Exception

        End Try

        Return unassignedDicts
    End Function


    ''' <summary>
    ''' Only newly added rows belonging to the shown system cause a refresh; changes and commits are
    ''' ignored here because UpdateDiskAssignments repopulates itself.
    ''' </summary>
    Private Sub myDiskAllocationTable_DiskAllocationRowChanged(ByVal sender As Object, ByVal e As FilerDataSet.DiskAllocationRowChangeEvent) Handles myDiskAllocationTable.DiskAllocationRowChanged
        'update the form only when the changed row is related to the current storage system
        If project Is Nothing Then
            Exit Sub
        ElseIf project.initializing Then
            Exit Sub
        ElseIf e.Action = DataRowAction.Add Then
            If e.Row.FilerRow.ClusterID = CurrentRecordID Then
                Populate()
            End If
        End If
    End Sub

    Private pendingDeleteRefresh As Boolean

    ''' <summary>
    ''' Marks a refresh when an allocation row of the shown system is about to be deleted; the
    ''' refresh runs once the row is gone.
    ''' </summary>
    Private Sub myDiskAllocationTable_DiskAllocationRowDeleting(ByVal sender As Object, ByVal e As FilerDataSet.DiskAllocationRowChangeEvent) Handles myDiskAllocationTable.DiskAllocationRowDeleting

        'update the form only when the changed row is related to the current storage system
        If e.Row.FilerRow.ClusterID = CurrentRecordID Then
            pendingDeleteRefresh = True
        End If
    End Sub

    Private Sub myDiskAllocationTable_DiskAllocationRowDeleted(ByVal sender As Object, ByVal e As FilerDataSet.DiskAllocationRowChangeEvent) Handles myDiskAllocationTable.DiskAllocationRowDeleted
        If pendingDeleteRefresh Then
            pendingDeleteRefresh = False
            Populate()
        End If
    End Sub

    ''' <summary>
    ''' One spare per disk model.
    ''' </summary>
    Private Sub Button_AutoAllocate1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_AutoAllocate1.Click
        'action check
        If ComboBox_Controllers.SelectedValue Is Nothing Then
            Return
        End If
        AutoAllocate(ComboBox_Controllers.SelectedValue, 1)
    End Sub

    ''' <summary>
    ''' No spare count is passed, so AutoAllocate uses its -1 default and the balanced spare policy.
    ''' </summary>
    Private Sub Button_AutoAllocateBest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_AutoAllocateBest.Click
        'action check
        If ComboBox_Controllers.SelectedValue Is Nothing Then
            Return
        End If
        AutoAllocate(ComboBox_Controllers.SelectedValue)
    End Sub

    Private Sub Button_AutoAllocate1_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_AutoAllocate1.MouseHover
        ToolTip1.SetToolTip(Button_AutoAllocate1, "Minimal. One spare disk for each disk type")
    End Sub

    Private Sub Button_AutoAllocate2_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_AutoAllocate2.MouseHover
        ToolTip1.SetToolTip(Button_AutoAllocate2, "Maintenan center support. Two spare disks for each disk type")
    End Sub
    Private Sub Button_AutoAllocateBest_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_AutoAllocateBest.MouseHover
        ToolTip1.SetToolTip(Button_AutoAllocateBest, "Following Balanced spare policy defined in " & _
                                 "Storage SubSystem Configuration Guide (TR-3838).")
    End Sub

    ''' <summary>
    ''' When a shelf is added to a storage system, makes sure a DiskAllocation row exists for its
    ''' disk type on the primary and, if clustered, the partner controller; the form is repopulated
    ''' for every action this handler receives.
    ''' </summary>
    Private Sub AddDiskShelfHandler(ByVal sender As Object, ByVal e As FilerDataSet.DiskShelfRowChangeEvent) Handles myDiskShelfTable.DiskShelfRowChanged
        If project Is Nothing Then
            Exit Sub
        ElseIf project.initializing Then
            Exit Sub
        End If

        Dim diskType As String
        Dim disks As Long

        Select Case e.Action
            Case System.Data.DataRowAction.Add


                '----DiskType----------------------------------
                Dim ds As FilerDataSet.DiskShelfRow = FilerDS.DiskShelf.FindByDiskShelfID(e.Row.DiskShelfID)
                diskType = ds.DiskType
                disks = ds.Disks


                ' Shelves not attached to a storage system (null or negative ClusterID) get no
                ' allocation rows.
                If Not e.Row.IsClusterIDNull AndAlso e.Row.ClusterID > -1 Then
                    Dim myStorageSysRow As FilerDataSet.StorageSystemRow = FilerDS.StorageSystem.FindByClusterID(e.Row.ClusterID)

                    If Not myStorageSysRow Is Nothing Then
                        'add the disk into diskalloction table
                        helper.AddDiskAllocationRow(diskType, myStorageSysRow.PrimaryFilerID)

                        If myStorageSysRow.Clustered Then
                            helper.AddDiskAllocationRow(diskType, myStorageSysRow.PartnerFilerID)
                        End If

                    End If
                End If

            Case System.Data.DataRowAction.Change
            Case System.Data.DataRowAction.Delete

        End Select

        Populate()

    End Sub

    Private WithEvents myAggrTable As FilerDataSet.AggregateDataTable
    ''' <summary>
    ''' Any non-commit change to an aggregate recalculates the disk allocations of its owning
    ''' controller; aggregates without a parent filer row are skipped.
    ''' </summary>
    Private Sub AggrTableEventHandler(ByVal sender As Object, _
        ByVal e As FilerDataSet.AggregateRowChangeEvent) Handles myAggrTable.AggregateRowChanged

        If project Is Nothing Then
            Exit Sub
        ElseIf project.initializing Then
            Exit Sub
        End If

        If e.Action <> DataRowAction.Commit Then
            If e.Row.FilerRow Is Nothing Then Exit Sub
            Dim f As Long = e.Row.FilerID
            helper.UpdateDiskAllocations(CLng(e.Row.FilerID))
        End If
    End Sub

    Private WithEvents myRaidGroupDiskTable As FilerDataSet.RaidGroupDisksDataTable
    ''' <summary>
    ''' Walks from the changed RAID group disk row up through its RAID group and aggregate to the
    ''' owning controller and recalculates that controller's allocations; deletes are handled by the
    ''' handler below.
    ''' </summary>
    Private Sub RaidGroupDiskTableEventHandler(ByVal sender As Object, _
        ByVal e As FilerDataSet.RaidGroupDisksRowChangeEvent) Handles myRaidGroupDiskTable.RaidGroupDisksRowChanged

        If project Is Nothing Then
            Exit Sub
        ElseIf project.initializing Then
            Exit Sub
        End If

        If Not e.Action = DataRowAction.Commit Then
            If e.Action = DataRowAction.Delete Then Exit Sub
            If e.Row.RaidGroupRow Is Nothing Then Exit Sub
            Dim f As Long = e.Row.RaidGroupRow.AggregateRow.FilerRow.FilerID
            helper.UpdateDiskAllocations(f)
        End If
    End Sub
    ''' <summary>
    ''' After a RAID group disk row is deleted its parent chain can no longer be read, so
    ''' allocations are recalculated for every controller in the dataset.
    ''' </summary>
    Private Sub RaidGroupDiskTableDeleteEventHandler(ByVal sender As Object, _
    ByVal e As FilerDataSet.RaidGroupDisksRowChangeEvent) Handles myRaidGroupDiskTable.RaidGroupDisksRowDeleted

        If project Is Nothing Then
            Exit Sub
        ElseIf project.initializing Then
            Exit Sub
        End If

        If e.Action = DataRowAction.Commit Then
            Exit Sub
        End If

        For Each filerRow As FilerDataSet.FilerRow In FilerDS.Filer.Rows
            ' An exception from rows that are already deleted is skipped so the remaining
            ' controllers are still recalculated.
            Try
                helper.UpdateDiskAllocations(filerRow.FilerID)
            Catch ex As System.Data.DeletedRowInaccessibleException
                'this is normal, my deleted child rows have this exception whenever
                'I try to access them without resexified.
            End Try

        Next

    End Sub

    ''' <summary>
    ''' Attaches the selection handler once loading is complete and calls it once so the grids match
    ''' the current selection.
    ''' </summary>
    Private Sub ProjectInitDone()
        AddHandler ComboBox_Controllers.SelectedIndexChanged, AddressOf ComboBox_Controllers_SelectedIndexChanged
        ComboBox_Controllers_SelectedIndexChanged(Me, Nothing)
    End Sub

    ''' <summary>
    ''' The count still includes the shelf being deleted, so a result of 1 means it is the last
    ''' shelf of that disk type in the system; only then are the type's allocation rows removed and
    ''' both controllers recalculated. With two shelves of a type, deleting one changes nothing
    ''' here.
    ''' </summary>
    Private Sub myDiskShelfTable_DiskShelfRowDeleting(ByVal sender As Object, ByVal e As FilerDataSet.DiskShelfRowChangeEvent) Handles myDiskShelfTable.DiskShelfRowDeleting
        If e.Row.IsClusterIDNull Then Exit Sub
        Dim shelfCount = FilerDS.DiskShelf.Select("Clusterid=" & e.Row.ClusterID & " And DiskType ='" & e.Row.DiskType & "'").Length
        If shelfCount = 1 Then
            If Not e.Row.IsClusterIDNull AndAlso e.Row.ClusterID > -1 Then
                helper.RemoveDiskAllocationRow(e.Row.DiskType, e.Row.ClusterID)
                helper.UpdateDiskAllocations(e.Row.StorageSystemRow.PrimaryFilerID)
                If e.Row.StorageSystemRow.Clustered Then
                    helper.UpdateDiskAllocations(e.Row.StorageSystemRow.PartnerFilerID)
                End If

                Populate()
            End If
        End If

    End Sub

End Class
