Imports System.Data
Imports System.ComponentModel
Imports System.Collections.Generic
Imports GaldaLor.Synergy.Data.DM
Imports CalreRix
Imports CalreRix.ASPEN_Util

''' <summary>
''' Edits one aggregate at a time against the project's FilerDS tables. Populate loads a saved row
''' into the controls, the change handlers revalidate through UpdateMe, and Button_Save_Click writes
''' everything back through MakeDataRows. With Advanced RG Layout on, DataGridView1 is the working
''' copy of the raid group layout, with one row per RaidGroupDisks entry. Its RGID, DisksID, IsNewRG
''' and ExistingObject cells tell MakeDataRows whether to update, create or delete table rows.
''' </summary>
Public Class UserControl_Aggregates
    Inherits SDSBaseUserControl


    Public Enum FormMode
        Add
        Edit
    End Enum
    Public mode As UserControl_Aggregates.FormMode
    ''' <summary>
    ''' True while Populate, or a programmatic revert, writes to the controls. The change handlers
    ''' check it to skip prompts, grid side effects and recursion that would otherwise run for
    ''' values the user did not enter.
    ''' </summary>
    Private Populating As Boolean = False
    ''' <summary>
    ''' Percentage text shown on the progress bar when the aggregate is over-allocated.
    ''' ProgressBarAdv2_ValueChanged draws it only when it is not empty, and UpdateSpaceConsumption
    ''' resets it to empty on every non-zero calculation.
    ''' </summary>
    Private AggregatePercentage As String
    Private diskTypeView As DataView
    ''' <summary>
    ''' ID of the aggregate row being edited, or -1 while a new aggregate is being entered.
    ''' UpdateMe, SetStatus and the save path all branch on whether it is negative.
    ''' </summary>
    Public CurrentRecordID As Long = -1

    Public Event Cleared(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event Updated(ByVal sender As Object, ByVal e As System.EventArgs)
    Private Initialized As Boolean = False   'Used to stop UpdateMe sub from running before control is initialized
    ''' <summary>
    ''' Bound in SetProject so that deleting the displayed aggregate from the table clears the form
    ''' through myAggrTable_RowDeleting.
    ''' </summary>
    Private WithEvents myAggrTable As CalreRix.FilerDataSet.AggregateDataTable
    ''' <summary>
    ''' DisksID values of grid rows removed since the last save. MakeDataRows deletes the matching
    ''' RaidGroupDisks rows, drops any raid group left with no disks, and then empties the list.
    ''' </summary>
    Private myDeletedDisks As ArrayList
    ''' <summary>
    ''' Disk family of the first grid row, as returned by WAFL.GetDiskType, or empty when the grid
    ''' is empty. btnAddDisks_Click refuses a disk of another family, and Populate compares it to
    ''' decide whether the disk list must be rebuilt.
    ''' </summary>
    Private diskType As String
    ''' <summary>
    ''' Set when the selected controller's storage system model starts with "V".
    ''' populateComboxDiskSize then appends the cluster's LUN names to the disk list.
    ''' </summary>
    Private isVSeries As Boolean

    ''' <summary>
    ''' False when the loaded aggregate is marked ExistingObject. The disk count and disk size
    ''' handlers use it to block shrinking and model changes, and Populate uses it to disable the
    ''' naming and SyncMirror groups.
    ''' </summary>
    Protected isEnabled As Boolean = True

    <Description("SyncMirrored aggregate"), Category("GaldaLor")> _
    Public Property SyncMirror() As Boolean
        Get
            If RadioButton_SyncMirror_No.Checked Then Return False
            If RadioButton_SyncMirror_Yes.Checked Then Return True

            Return False
        End Get
        Set(ByVal Value As Boolean)
            If Value Then
                RadioButton_SyncMirror_Yes.Checked = True
            Else
                RadioButton_SyncMirror_No.Checked = True
            End If
        End Set
    End Property
    <Description("Type of SnapLock aggregate.  Acceptable values are Enterprise, Compliance, or None."), Category("GaldaLor")> _
    Public Property SnapLock() As String
        Get
            If RadioButton_SnapLock_Enterprise.Checked Then Return "Enterprise"
            If RadioButton_SnapLock_Compliance.Checked Then Return "Compliance"
            Return "None"
        End Get
        Set(ByVal Value As String)
            ' Any string other than the three exact, case-sensitive names matches no case, so the
            ' current radio selection stays unchanged.
            Select Case Value
                Case "Enterprise"
                    RadioButton_SnapLock_Enterprise.Checked = True
                Case "Compliance"
                    RadioButton_SnapLock_Compliance.Checked = True
                Case "None"
                    RadioButton_SnapLock_None.Checked = True
            End Select
        End Set
    End Property
    <Description("RAID Group Size for Aggregate"), Category("GaldaLor")> _
    Public Property RGSize() As Long
        Get
            ' The control holds a whole-number Decimal. ResetRGSizeControl moves its Minimum and
            ' Maximum with the disk model and RAID type, and NumericUpDown throws when the setter
            ' assigns a value outside that range.
            Return CLng(NumericUpDown_RGSize.Value)
        End Get
        Set(ByVal Value As Long)
            NumericUpDown_RGSize.Value = Value
        End Set
    End Property
    <Description("Number of disks assigned to Aggregate"), Category("GaldaLor")> _
    Public Property DiskCount() As Long
        Get
            Return CLng(NumericUpDown_DiskCount.Value)
        End Get
        Set(ByVal Value As Long)
            ' populateMaxDiskNumber, Populate and clearform all move Maximum. A value above the
            ' current Maximum makes NumericUpDown throw ArgumentOutOfRangeException.
            NumericUpDown_DiskCount.Value = Value
        End Set
    End Property
    <Description("Snap Reserve assigned to aggregate.  Value can be 0.00 to 0.99."), Category("GaldaLor")> _
    Public Property SnapReserve() As Double
        Get
            ' The control shows a whole percent while the property works in fractions. A control
            ' value of 5 reads as 0.05, and setting 0.05 stores 5. Values are bounded by the
            ' control's 0 to 99 range.
            Return CDbl(NumericUpDown_AggrSnapReserve.Value / 100)
        End Get
        Set(ByVal Value As Double) '0.05 returns 5
            NumericUpDown_AggrSnapReserve.Value = CDec((Value * 100))
        End Set
    End Property

    <Description("Controller the aggregate is assigned to"), Category("GaldaLor")> _
    Public Property Controller() As String
        Get
            ' The value is read through GetComboBoxValue with the Hostname member. Other code in
            ' this class looks filer rows up by this hostname rather than by FilerID.
            Return GetComboBoxValue(ComboBox_Filer, "Hostname")
        End Get
        Set(ByVal value As String)
            ' A Nothing value leaves the current controller selection untouched.
            If Not IsNothing(value) Then
                SetComboBoxValue(ComboBox_Filer, CType(value, String))
            End If
        End Set
    End Property

    <Description("ontapversion of the Controller the aggregate is assigned to"), Category("GaldaLor")> _
    Public ReadOnly Property ONTAPVersion() As String
        Get
            ' Returns an empty string instead of looking up a filer row when no controller is
            ' selected.
            If Controller = "" Then Return ""
            Return helper.GetFilerRowbyHostname(Controller).ONTAPVersion
        End Get
    End Property

    <Description("Disk Drive Type/Model for chosen Aggregate"), Category("GaldaLor")> _
    Public Property DiskModel() As String
        Get
            Return GetComboBoxValue(ComboBox_DiskSize, Nothing)
        End Get
        Set(ByVal Value As String)
            Dim i As Long
            ' FindStringExact returns -1 for a name that is not in the list, and SelectedIndex -1
            ' clears the selection, so an unknown model leaves no disk selected. The assignment
            ' also runs ComboBox_DiskSize_SelectedIndexChanged.
            i = ComboBox_DiskSize.FindStringExact(Value)
            ComboBox_DiskSize.SelectedIndex = CInt(i)
        End Set
    End Property
    <Description("RAID Type for Aggregate"), Category("GaldaLor")> _
    Public Property RAIDType() As String
        Get
            ' The RAID type is the item text itself ("RAID-DP", "RAID4" or "RAID0"), and that text
            ' is what the WAFL sizing and parity functions receive.
            Return GetComboBoxValue(ComboBox_RAIDType, Nothing)
        End Get
        Set(ByVal Value As String)
            SetComboBoxValue(ComboBox_RAIDType, Value)
        End Set
    End Property
    <Description("Name of the Aggregate"), Category("GaldaLor")> _
    Public Property AggregateName() As String
        Get
            Return TextBox_AggrName.Text
        End Get
        Set(ByVal Value As String)
            TextBox_AggrName.Text = Value
        End Set
    End Property

    '--------- specifies if change to the form requires an update query or calls for insert query.
    ' property for the green check.
    Public Property SaveButtonMode() As SaveMode
        Get
            ' The mode is read back from the Save button. Enabled chooses between the active and
            ' disabled variants, and a caption starting with "Add" chooses Insert over Update, so
            ' the caption written by UpdateSaveButton is the only thing that separates insert from
            ' update.
            If Button_Save.Enabled = True Then
                If Button_Save.Text.StartsWith("Add") = True Then
                    Return SaveMode.Insert
                Else
                    Return SaveMode.Update
                End If
            Else
                If Button_Save.Text.StartsWith("Add") = True Then
                    Return SaveMode.DisabledInsert
                Else
                    Return SaveMode.DisabledUpdate
                End If
            End If
        End Get
        Set(ByVal value As SaveMode)
            UpdateSaveButton(Button_Save, value, "")
        End Set
    End Property

    <Description("Advanced RG Layout"), Category("GaldaLor")> _
    Public Property advanceRG() As Boolean
        Get
            If CheckBox_AdvancedRGLayout.Checked = True Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                CheckBox_AdvancedRGLayout.Checked = True
            Else
                CheckBox_AdvancedRGLayout.Checked = False
            End If
        End Set

    End Property
    ''' <summary>
    ''' Exposes the diskType field, the disk family of the first grid row, without validation or
    ''' control updates.
    ''' </summary>
    Public Property myDiskType() As String
        Get
            Return diskType
        End Get
        Set(ByVal value As String)

            diskType = value
        End Set
    End Property
    <Description("Aggregate Bit size "), Category("GaldaLor")> _
    Public Property AggrType() As Integer

        Get
            ' 1 stands for the 32-Bit button and 2 for 64-Bit. With neither checked the getter
            ' falls through and returns the Integer default 0, and the setter ignores values other
            ' than 1 and 2.
            If RadioButton_32Bit.Checked = True Then
                Return 1
            ElseIf RadioButton_64Bit.Checked = True Then
                Return 2
            End If
        End Get
        Set(ByVal value As Integer)
            If value = 1 Then
                RadioButton_32Bit.Checked = True
            ElseIf value = 2 Then
                RadioButton_64Bit.Checked = True
            End If
        End Set
    End Property
    ''' <summary>
    ''' Initialized stays False while InitializeComponent assigns designer values, so handlers that
    ''' test it skip their project-dependent work until every control exists.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        Initialized = False
        InitializeComponent()
        Initialized = True

        ' Add any initialization after the InitializeComponent() call.
        myDeletedDisks = New ArrayList
        isVSeries = False
        isEnabled = True

    End Sub
    ''' <summary>
    ''' Binds the controller list to the project's Filer table once the base class has set up
    ''' FilerDS. Clearing the selection afterwards makes the user pick a controller, and that pick
    ''' is what fills the disk list.
    ''' </summary>
    Public Overrides Sub SetProject(ByRef proj As SDSProject)
        MyBase.SetProject(proj)
        ComboBox_Filer.DataSource = FilerDS.Filer
        ComboBox_Filer.DisplayMember = "Hostname"
        ComboBox_Filer.ValueMember = "FilerID"
        ComboBox_Filer.SelectedIndex = -1
        myAggrTable = FilerDS.Aggregate
        ' Applies the project's default aggregate snap reserve as a whole percent, or 0 when the
        ' setting is not positive.
        NumericUpDown_AggrSnapReserve.Value = IIf(ASPEN_Settings("DefaultSnapReserveAggr") > 0, ASPEN_Settings("DefaultSnapReserveAggr"), 0)
    End Sub

    ''' <summary>
    ''' Resets the edit state when the project closes, so a later project does not inherit the
    ''' previous record ID, controller or grid rows.
    ''' </summary>
    Protected Overrides Sub ProjectClosedHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.ProjectClosedHandler(sender, e)

        CurrentRecordID = -1
        ComboBox_Filer.SelectedIndex = -1
        AggregateName = ""
        DataGridView1.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Writes the form into FilerDS. An id of -1 creates a new Aggregate row and a non-negative id
    ''' edits that row. Without Advanced RG Layout the grid is first rebuilt from the simple disk
    ''' count and RG size. Then the aggregate columns are set, queued deletions are applied, and
    ''' each grid row is reconciled with the RaidGroup and RaidGroupDisks tables.
    ''' </summary>
    Public Sub MakeDataRows(Optional ByVal id As Int32 = -1)


        Dim AggregateRow As FilerDataSet.AggregateRow
        Dim bUpdateAggrDisks As Boolean = False


        'If insert update (new aggregate)... 
        If id >= 0 Then
            AggregateRow = FilerDS.Aggregate.FindByAggregateID(id)
            'copy data row before modifying it
            AggregateRow.BeginEdit()
            If Not advanceRG Then
                'Determine if aggr data has changed and we need to update the persisted RaidgroupDisk and Raidgroup tables
                Dim bRemoveAggrDisks As Boolean = False
                ' Kept so the disk model can be re-applied after the grid rows are removed further
                ' down.
                Dim dm As String = Me.DiskModel
                Dim numdisks As Int32 = helper.getNumberOfdisksInAggregate(id, False)
                ' The old layout is read from the first raid group and its first disk row, which
                ' give the disk model and RG size, and from helper.getNumberOfdisksInAggregate,
                ' which gives the count. An aggregate with no raid groups is always rebuilt.
                If AggregateRow.GetRaidGroupRows.Length > 0 Then
                    If DiskModel <> AggregateRow.GetRaidGroupRows()(0).GetRaidGroupDisksRows()(0).DiskSize Then
                        bRemoveAggrDisks = True
                    ElseIf DiskCount <> numdisks Then
                        bRemoveAggrDisks = True
                    ElseIf RGSize <> AggregateRow.GetRaidGroupRows()(0).RGSize Then
                        bRemoveAggrDisks = True
                    ElseIf SyncMirror <> AggregateRow.SyncMirrored Then
                        bRemoveAggrDisks = True
                    End If
                Else
                    bRemoveAggrDisks = True
                End If
                'If aggr data has changed we need to update the persisted RaidgroupDisk and Raidgroup tables
                'Note: if this is a syncmirror aggr, we will see the number of disks reading from AggregateRow return as double the proper amount
                If bRemoveAggrDisks Then
                    If AggregateRow.ExistingObject Then
                        'Not allowed to modify or remove existing RaidgroupDisk data, so merely add difference between aggr disk count and persisted disk count
                        Dim newDisks As Int32 = 0
                        ' Example: a persisted count of 20 and a requested count of 28 give 8 new
                        ' disks, and with SyncMirror on they become 4 because the grid holds one
                        ' plex. A smaller request gives zero or less and adds nothing.
                        newDisks = DiskCount - numdisks
                        If SyncMirror Then newDisks = CInt(newDisks / 2)
                        If newDisks > 0 Then

                            ' "Y" starts the added disks in a new raid group instead of topping up
                            ' the last one.
                            AddNewDiskDataGridViewRow(newDisks, CInt(RGSize), DiskModel, "Y")

                        End If
                    Else
                        'Remove all persisted RG data and recreate from aggr data
                        Dim dgr As DataGridViewRow
                        ' Each grid row's DisksID is queued before the row is removed, so the
                        ' persisted RaidGroupDisks rows are deleted later in this method. Each
                        ' removal also runs DataGridView1_RowRemoved, which calls UpdateMe.
                        DataGridView1.SelectAll()
                        For Each dgr In DataGridView1.SelectedRows
                            myDeletedDisks.Add(dgr.Cells("DisksID").Value)
                            DataGridView1.Rows.Remove(dgr)
                        Next
                        ' Re-applies the model captured in dm before the removals, so the rebuilt
                        ' rows use it.
                        DiskModel = dm
                        Dim newDisks As Int32 = DiskCount
                        ' The grid describes one plex, so a SyncMirror count of 28 is laid out as
                        ' 14 disks.
                        If SyncMirror Then newDisks = CInt(newDisks / 2)
                        AddNewDiskDataGridViewRow(newDisks, CInt(RGSize), DiskModel, "Y")

                    End If
                End If
            End If
        Else
            ' The new row is filled below and added to the table only after its columns are set.
            AggregateRow = FilerDS.Aggregate.NewAggregateRow()
            If Not advanceRG Then
                ' A new simple-mode aggregate always gets a fresh layout from the disk count and
                ' RG size. For example, 30 disks with RG size 14 become rows of 14, 14 and 2.
                DataGridView1.Rows.Clear()
                Dim newDisks As Int32 = DiskCount
                If SyncMirror Then newDisks = CInt(newDisks / 2)
                AddNewDiskDataGridViewRow(newDisks, CInt(RGSize), DiskModel, "Y", -1, -1, SyncMirror)

            End If
        End If


        Try
            'Update Aggr table' columns
            CurrentRecordID = AggregateRow.AggregateID
            AggregateRow.FilerID = helper.GetFilerIDbyHostname(Controller)
            AggregateRow.Name = TextBox_AggrName.Text
            ' In simple mode the count comes from the spin box, and the Else branch below sets it
            ' again.
            If Not advanceRG Then
                AggregateRow.Disks = CInt(NumericUpDown_DiskCount.Value)
            End If

            ' In advanced mode the aggregate's DiskType is the first grid row's disk model (column
            ' 3 is DiskSize), and Disks keeps its stored value. An empty grid falls back to the
            ' combo box values.
            If advanceRG And DataGridView1.Rows.Count > 0 Then
                AggregateRow.DiskType = DataGridView1.Rows(0).Cells(3).Value
            Else

                AggregateRow.DiskType = DiskModel
                AggregateRow.Disks = CInt(DiskCount)
            End If

            AggregateRow.AggrType = CShort(AggrType)

            AggregateRow.RAIDType = ComboBox_RAIDType.SelectedItem.ToString
            AggregateRow.RGSize = CInt(NumericUpDown_RGSize.Value)
            ' Stored as a whole percent, not as the fraction the SnapReserve property returns.
            AggregateRow.SnapReserve = CType(NumericUpDown_AggrSnapReserve.Value, Int16)
            ' If none of the three buttons is checked, SnapLock keeps its previous value.
            If RadioButton_SnapLock_None.Checked = True Then
                AggregateRow.SnapLock = "None"
            ElseIf RadioButton_SnapLock_Enterprise.Checked Then
                AggregateRow.SnapLock = "Enterprise"
            ElseIf RadioButton_SnapLock_Compliance.Checked Then
                AggregateRow.SnapLock = "Compliance"
            End If

            AggregateRow.AdvRGLayout = advanceRG
            AggregateRow.SyncMirrored = RadioButton_SyncMirror_Yes.Checked


            ' UsableSize is stored as text. SpaceCalculator returns MB and dividing by 1024 gives
            ' GiB, so 2,097,152 MB is stored as "2048 GiB".
            Dim spaceCalc As New SpaceCalculator(FilerDS)

            AggregateRow.UsableSize = String.Format("{0:F0} GiB", CLng(spaceCalc.AggrUsableSize(AggregateRow, "MB") / 1024))
            ' A new row joins the table only now, once its columns are complete. An edited row
            ' instead commits the BeginEdit opened above.
            If id < 0 Then
                FilerDS.Aggregate.AddAggregateRow(AggregateRow)
            Else
                AggregateRow.EndEdit()
            End If

            'Remove raidgrups and raidgroup disks in the Deleted Disk list
            Dim disksID As Long
            Dim disksRow As FilerDataSet.RaidGroupDisksRow
            Dim rgRow As FilerDataSet.RaidGroupRow
            ' Each queued disk row is deleted and accepted at once, and a raid group left with no
            ' disk rows is deleted after it. IDs with no matching table row, such as rows that
            ' were never saved, are skipped.
            For Each disksID In myDeletedDisks
                disksRow = FilerDS.RaidGroupDisks.FindByDisksID(CInt(disksID))
                If Not disksRow Is Nothing Then
                    rgRow = disksRow.RaidGroupRow
                    disksRow.Delete()
                    disksRow.AcceptChanges()
                    '**** AcceptChanges required to ensure raid group row is
                    '**** not in an Edit condition and thus non-deletable (where
                    '**** there is no raid group disk rows for the raid group
                    If helper.getNumberOfdisksInRaidGroup(rgRow.RAIDGroupID) = 0 Then
                        rgRow.Delete()
                        rgRow.AcceptChanges()
                    End If
                End If
            Next
            ' Cleared so the same IDs are not processed again on the next save.
            myDeletedDisks.Clear()

            ' Holds the RAIDGroupID of the most recent raid group seen in the loop. Continuation
            ' rows have no RGID of their own and attach their disks to it, so the loop relies on
            ' each group's "Y" row coming before its other rows.
            Dim currentRgid As Long
            Dim rgToUpdate As FilerDataSet.RaidGroupDisksRow

            For Each RaidRow As DataGridViewRow In DataGridView1.Rows
                Dim rgid As Long
                Dim rgnum As Int32
                Dim isNewRG As String
                Dim disks As Integer


                ' Grid rows built by AddNewDiskDataGridViewRow always fill these cells, with -1
                ' marking an ID that is not yet persisted.
                rgid = CInt(RaidRow.Cells("RGID").Value)
                disksid = CInt(RaidRow.Cells("DisksID").Value)
                rgnum = CInt(RaidRow.Cells("RGNumber").Value)
                isNewRG = CStr(RaidRow.Cells("isNewRG").Value)
                disks = CInt(RaidRow.Cells("Disks").Value)


                If rgid > -1 And disksid > -1 Then
                    'existing disk configured in raidgroup
                    ' must be update
                    ' only update disk numbers
                    ' all other parameters is not supposed to change.
                    ' at this time, no ability to delete a rg.
                    currentRgid = rgid
                    rgToUpdate = FilerDS.RaidGroupDisks.FindByDisksID(CInt(disksid))
                    If Not rgToUpdate Is Nothing Then
                        ' Only a changed count is written, and AcceptChanges commits it at once.
                        If rgToUpdate.Disks <> disks Then
                            rgToUpdate.BeginEdit()
                            rgToUpdate.Disks = CShort(disks)
                            rgToUpdate.EndEdit()
                            rgToUpdate.AcceptChanges()
                        End If
                    End If

                Else
                    ' A row with no RGID that starts a group creates the RaidGroup row. Its
                    ' ONTAPSizeGB comes from the row's disk model and the controller's cluster.
                    If rgid = -1 And isNewRG = "Y" Then
                        ' new raidgroup.  create new RaidGroupRow instance.
                        Dim newRGRow As FilerDataSet.RaidGroupRow
                        newRGRow = FilerDS.RaidGroup.NewRaidGroupRow()
                        newRGRow.AggregateID = AggregateRow.AggregateID
                        newRGRow.RGSize = CInt(RaidRow.Cells("RaidGroupSize").Value)
                        newRGRow.ONTAPSizeGB = WAFL.helperGetDiskOntapSize_GB(RaidRow.Cells("DiskSize").Value.ToString, FilerDS)
                        FilerDS.RaidGroup.AddRaidGroupRow(newRGRow)
                        newRGRow.AcceptChanges()
                        ' Remembered for the continuation rows that follow. A row with rgid -1 and
                        ' isNewRG "N" reuses the value left by an earlier iteration.
                        currentRgid = newRGRow.RAIDGroupID

                    ElseIf rgid > -1 Then
                        ' existing raidgroup.  update the row based on newly selected value.
                        currentRgid = rgid
                    End If

                    ' Any row without a DisksID becomes a new RaidGroupDisks row under
                    ' currentRgid. This covers both new groups and disks added to an existing
                    ' group.
                    If disksid = -1 Then
                        rgToUpdate = FilerDS.RaidGroupDisks.NewRaidGroupDisksRow()
                        rgToUpdate.RAIDGroupID = CInt(currentRgid)
                        rgToUpdate.DiskSize = RaidRow.Cells("DiskSize").Value.ToString
                        rgToUpdate.Disks = CShort(CInt(RaidRow.Cells("Disks").Value))
                        FilerDS.RaidGroupDisks.AddRaidGroupDisksRow(rgToUpdate)
                        rgToUpdate.AcceptChanges()

                    End If
                End If
            Next


        Catch ce As ConstraintException
            ' Only the edit path opened BeginEdit, so only it is rolled back. A new row that fails
            ' before AddAggregateRow never reaches the table.
            If id >= 0 Then
                AggregateRow.CancelEdit()
            End If
            HandleEx(ce)
        End Try
    End Sub

    ''' <summary>
    ''' Runs once when the control loads. RAID-DP becomes the default, the disk list and grid are
    ''' emptied, and "Start as New RG" is forced on and locked because an empty grid has no group to
    ''' extend.
    ''' </summary>
    Private Sub UserControl_Aggregates_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' force load disk model table
        Dim storageSystemRows As Object = FilerDS.StorageSystem.Rows
        ComboBox_RAIDType.SelectedIndex = ComboBox_RAIDType.FindString("RAID-DP")
        diskType = String.Empty
        ComboBox_DiskSize.Items.Clear()
        myDeletedDisks.Clear()
        DataGridView1.Rows.Clear()
        CheckBox_newRG.Checked = True
        CheckBox_newRG.Enabled = False
        isEnabled = True
    End Sub
    ''' <summary>
    ''' Handles every disk count change, including changes made by code. It blocks shrinking an
    ''' existing aggregate, then stops the last raid group from holding only parity disks by
    ''' stepping the value further in the direction it moved. Tag holds the previous value for that
    ''' comparison and is updated at the end.
    ''' </summary>
    Private Sub NumericUpDown_DiskCount_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_DiskCount.ValueChanged
        Dim isDiskCountChanged As Boolean

        ' all single disk advanced RG layout request is always new raid groups.
        ' template defined raid group behaviors will never change

        If CurrentRecordID > -1 Then
            Dim aggrRowToUpdate As FilerDataSet.AggregateRow
            aggrRowToUpdate = FilerDS.Aggregate.FindByAggregateID(CurrentRecordID)
            ' modify raid group is not allowed
            If Not Me.Populating AndAlso Not Me.isEnabled AndAlso Not advanceRG Then
                Dim numdisks As Int32 = aggrRowToUpdate.Disks
                If NumericUpDown_DiskCount.Value < numdisks Then
                    MsgBox("Disk count can only be increased for existing aggregate!")
                    NumericUpDown_DiskCount.Value = numdisks
                    Return
                End If
            End If
        End If

        Dim up As Long

        ' Tag is Nothing before the first change, so CLng gives 0 and the first change counts as
        ' an increase.
        up = CLng(NumericUpDown_DiskCount.Tag)

        If NumericUpDown_DiskCount.Value > up Then
            isDiskCountChanged = True
        Else
            isDiskCountChanged = False
        End If

        If advanceRG = True Then 'advanced setting has taken precedence
            btnAddDisks.Enabled = True
            btn_cancelDisk.Enabled = True
        End If

        If Not Populating AndAlso Initialized Then
            ' Example: 30 disks with RG size 14 leave 2 in the last group. If that is no more than
            ' ParityDisksPerRG for the chosen type, UpButton moves to 31 (or DownButton to 29),
            ' which re-enters this handler and repeats until the remainder is zero or exceeds the
            ' parity count. A zero remainder means every group is full and is accepted.
            If LastRGDiskCount() <> 0 AndAlso LastRGDiskCount() <= ParityDisksByRaidType() Then
                If isDiskCountChanged Then
                    NumericUpDown_DiskCount.UpButton()
                    'down disk count
                ElseIf Not isDiskCountChanged Then
                    NumericUpDown_DiskCount.DownButton()
                End If
            End If
        End If
        ' After the nested UpButton or DownButton calls return, Tag receives the final value.
        UpdateMe(True)
        NumericUpDown_DiskCount.Tag = NumericUpDown_DiskCount.Value
    End Sub


    ''' <summary>
    ''' Number of disks in the last, partly filled raid group of one plex, taken as the count modulo
    ''' RG size. For example, 30 mod 14 = 2, and the result is 0 when the groups are exactly full.
    ''' With SyncMirror the count is halved first, so 60 disks give 30 mod 14 = 2. An odd count
    ''' shows a message and returns the Long default 0.
    ''' </summary>
    Private Function LastRGDiskCount() As Long

        If SyncMirror = False Then
            LastRGDiskCount = CLng((NumericUpDown_DiskCount.Value Mod NumericUpDown_RGSize.Value))
        Else

            If NumericUpDown_DiskCount.Value Mod 2 = 0 Then
                LastRGDiskCount = CLng(((NumericUpDown_DiskCount.Value / 2) Mod NumericUpDown_RGSize.Value))
            Else
                MsgBox("Got odd and syncmirror. Disk count must be an even number when SyncMirror is enabled.")
            End If
        End If


    End Function
    Private Function ParityDisksByRaidType() As Long
        Dim parityDisks As Long = 0

        ' Selects RAID-DP when nothing is selected, so WAFL.ParityDisksPerRG always gets a type
        ' name. The selection change also runs ComboBox_RAIDType_SelectedIndexChanged.
        If ComboBox_RAIDType.SelectedItem Is Nothing Then ComboBox_RAIDType.SelectedIndex = ComboBox_RAIDType.FindString("RAID-DP")
        parityDisks = WAFL.ParityDisksPerRG(ComboBox_RAIDType.SelectedItem.ToString)

        Return parityDisks


    End Function
    ''' <summary>
    ''' Computes usable capacity in MB for the current layout and shows it in GiB. It compares that
    ''' capacity with the space already used by the saved aggregate to set the fill bar, its colour
    ''' and the overallocation error. A controller must be selected, because its cluster feeds every
    ''' size lookup.
    ''' </summary>
    Public Sub UpdateSpaceConsumption()

        If ComboBox_Filer.SelectedValue Is Nothing Then Return

        Dim aggrUsage As Long = 0
        Dim pct As Long = 0
        Dim spaceCalc As New SpaceCalculator(FilerDS)

        If CurrentRecordID >= 0 Then
            ' Used space is known only for a saved aggregate, so a new one shows 0 used.
            aggrUsage = helper.GetAggrUsedSpace_MB(CurrentRecordID)
        End If

        Dim rg_total_disks As Int32 = 0
        Dim myPlex0DiskSize As String = String.Empty
        Dim myRaidGroupSize As Int32
        Dim total_usable As Double = 0.0

        Dim controllerFiler As FilerDataSet.FilerRow
        Dim controllerClusterId As Integer
        controllerFiler = FilerDS.Filer.FindByFilerID(CInt(ComboBox_Filer.SelectedValue))
        controllerClusterId = controllerFiler.ClusterID

        ' if this is advancer raid group layout
        ' we need to check for the last raid group disktype from datagrid1
        ' of aggregates
        If advanceRG Then
            ' The grid is read as consecutive raid groups. A "Y" row closes the group accumulated
            ' so far, adds its usable size, and opens a new group, while "N" rows add their disks
            ' to the open group. Grid rows are sized without SyncMirror because they describe one
            ' plex.
            For Each RaidRow As DataGridViewRow In DataGridView1.Rows
                If RaidRow.Cells("IsNewRG").Value = "Y" Then

                    If (myPlex0DiskSize.Length > 0) And rg_total_disks > 0 Then
                        total_usable = total_usable + _
                            WAFL.CalculateDisksUsableSize( _
                                                    myPlex0DiskSize, rg_total_disks, _
                                                    myRaidGroupSize, RAIDType, _
                                                    SnapReserve, False, FilerDS, "MB", True)

                    End If
                    myPlex0DiskSize = RaidRow.Cells("DiskSize").Value
                    rg_total_disks = RaidRow.Cells("Disks").Value
                    myRaidGroupSize = RaidRow.Cells("RaidGroupSize").Value

                Else
                    ' keep the smaller disk model of the raid group
                    If SynergyDataManager.getInstance.getDiskDrive(myPlex0DiskSize).MarketingCapacity_GB > _
                    SynergyDataManager.getInstance.getDiskDrive(RaidRow.Cells("DiskSize").Value).MarketingCapacity_GB Then
                        ' A group holding two disk models is sized by the smaller one, compared by
                        ' MarketingCapacity_GB. For example, a 600 GB row and a 450 GB row are
                        ' both counted as 450 GB disks.
                        myPlex0DiskSize = RaidRow.Cells("DiskSize").Value
                    End If
                    rg_total_disks = rg_total_disks + RaidRow.Cells("Disks").Value

                End If
                ' The last row closes the final open group, which no following "Y" row
                ' would flush.
                If RaidRow.Index = DataGridView1.Rows.GetLastRow(DataGridViewElementStates.Visible) Then
                    total_usable = total_usable + _
                           WAFL.CalculateDisksUsableSize( _
                                                      myPlex0DiskSize, rg_total_disks, _
                                                      myRaidGroupSize, RAIDType, _
                                                      SnapReserve, False, FilerDS, "MB", True)

                End If
            Next

        End If
        ' End of Advanced RaidGroup Layoout

        If DiskModel IsNot Nothing AndAlso DiskModel.Length > 0 Then
            ' In simple mode this is the whole capacity. In advanced mode it adds a disk selection
            ' that is chosen but not yet added, as a preview. SyncMirror is passed here because
            ' the spin box count covers both plexes.
            total_usable = total_usable + _
                WAFL.CalculateDisksUsableSize( _
                                        DiskModel, DiskCount, _
                                        RGSize, RAIDType, SnapReserve, SyncMirror, FilerDS, "MB", True)
        End If

        ' For example, 1,048,576 MB shows as "1024 GiB".
        Label_Usable.Text = String.Format("{0:F0} GiB", CLng(total_usable / 1024))

        ' A capacity of zero, for instance with no disk model and an empty grid, skips the
        ' percentage, so no division by zero occurs.
        If total_usable = 0 Then
            ProgressBarAdv2.Value = 0
            Label_SizeSummary.Text = ""
        Else
            ' Example: 900,000 MB used of 1,000,000 MB usable gives 90, which falls in the over-80
            ' band and turns the bar yellow. A result of 95 gives OrangeRed with white text, and
            ' anything over 100 sets the error and shows the raw percentage through
            ' AggregatePercentage.
            pct = CType(aggrUsage / total_usable * 100, Long)
            ProgressBarAdv2.Value = CType(pct, Int32)
            Label_SizeSummary.Text = "Used Space: " & CLng(aggrUsage / 1024) & " GiB, Free Space: " & CLng((total_usable - aggrUsage) / 1024) & " GiB"
            ProgressBarAdv2.FontColor = Color.Black

            If ErrorProvider1.GetError(ProgressBarAdv2) <> "" Then
                ErrorProvider1.SetError(ProgressBarAdv2, "")
            End If
            AggregatePercentage = ""
            ProgressBarAdv2.TextStyle = Syncfusion.Windows.Forms.Tools.ProgressBarTextStyles.Percentage
            If pct > 100 Then
                ProgressBarAdv2.TubeStartColor = Color.Red
                ErrorProvider1.SetError(ProgressBarAdv2, "Aggregate overallocated")
                AggregatePercentage = CStr(pct)
                ProgressBarAdv2.TextStyle = Syncfusion.Windows.Forms.Tools.ProgressBarTextStyles.Custom
            ElseIf pct > 90 Then
                ProgressBarAdv2.TubeStartColor = Color.OrangeRed
                ProgressBarAdv2.FontColor = Color.White
            ElseIf pct > 80 Then
                ProgressBarAdv2.TubeStartColor = Color.Yellow
            Else
                ProgressBarAdv2.TubeStartColor = Color.Lime
            End If
        End If

    End Sub


    ''' <summary>
    ''' The text depends only on CurrentRecordID. The edited aggregate is looked up again each time,
    ''' so its name and controller come from the table rather than from the text box.
    ''' </summary>
    Public Sub SetStatus()
        If CurrentRecordID >= 0 Then
            Dim agg As FilerDataSet.AggregateRow

            agg = FilerDS.Aggregate.FindByAggregateID(CurrentRecordID)
            Label_Status.Text = "Status: Editing " & agg.Name & " on " & agg.FilerRow.Hostname & "  (Click Clear to start new aggregate)"
        Else
            Label_Status.Text = "Status: Adding New Aggregate"
        End If

        ToolTip1.SetToolTip(Label_Status, Label_Status.Text)
    End Sub

    ''' <summary>
    ''' Central revalidation, run after almost every control change. It first resets the Add Disks
    ''' button and the save mode, then each check may disable them again, so later checks win.
    ''' DoSizeUpdate also recomputes capacity; callers skip it for changes that cannot affect size,
    ''' such as the name or SnapLock.
    ''' </summary>
    Public Sub UpdateMe(Optional ByVal DoSizeUpdate As Boolean = False)

        EnableDisableAddDisksButton(True)

        If CurrentRecordID >= 0 Then
            SaveButtonMode = SaveMode.Update
        Else
            ' A new aggregate can be inserted only once a controller is chosen; without one the
            ' save mode is left as it was.
            If ComboBox_Filer.SelectedItem IsNot Nothing Then
                SaveButtonMode = SaveMode.Insert
                ProgressBarAdv2.Value = 0
                Label_SizeSummary.Text = ""
            End If
        End If

        SetStatus()

        ' SyncMirror needs an even count, since each plex gets half.
        If SyncMirror AndAlso DiskCount Mod 2 = 1 Then
            ErrorProvider1.SetError(NumericUpDown_DiskCount, "Must have an even number of disks in a SyncMirrored Aggregate")
            EnableDisableAddDisksButton(False)
        Else
            ErrorProvider1.SetError(NumericUpDown_DiskCount, "")
        End If

        If Not advanceRG Then
            ' Checked only in simple mode; in advanced mode each batch is checked when it is
            ' added.
            If WAFL.ValidDiskCountForRG(DiskCount, CLng(NumericUpDown_RGSize.Value), RAIDType) Then
                If Not (SyncMirror AndAlso DiskCount Mod 2 = 1) Then ErrorProvider1.SetError(NumericUpDown_DiskCount, "")
            Else
                ErrorProvider1.SetError(NumericUpDown_DiskCount, "Not enough disks for last RaidGroup")

                EnableDisableAddDisksButton(False)
                If CurrentRecordID < 0 Then
                    SaveButtonMode = SaveMode.DisabledInsert
                Else
                    SaveButtonMode = SaveMode.DisabledUpdate
                End If
            End If
        End If

        ' The max-disk lookup needs both a controller and a disk model, and it is skipped while
        ' Populate writes values or before construction ends. A DivideByZeroException from it
        ' becomes an error on the RG size control and blocks saving.
        If Not Me.Populating And Me.Initialized = True And ComboBox_Filer.SelectedItem IsNot Nothing And ComboBox_DiskSize.SelectedItem IsNot Nothing Then
            Try
                populateMaxDiskNumber(SyncMirror)
                ErrorProvider1.SetError(NumericUpDown_RGSize, "")
            Catch ex As System.DivideByZeroException
                ErrorProvider1.SetError(NumericUpDown_RGSize, "System got an error while populating maximum disk number, Please re-enter the RAID Group Size")
                EnableDisableAddDisksButton(False)
                If CurrentRecordID < 0 Then
                    SaveButtonMode = SaveMode.DisabledInsert
                Else
                    SaveButtonMode = SaveMode.DisabledUpdate
                End If
            End Try
        End If

        ' With SyncMirror and an even count the spin box steps by 2, which keeps the count even.
        ' An odd count steps by 1 so the user can reach an even value.
        If SyncMirror AndAlso DiskCount Mod 2 = 0 Then
            NumericUpDown_DiskCount.Increment = 2
        Else
            NumericUpDown_DiskCount.Increment = 1
        End If

        If DoSizeUpdate Then UpdateSpaceConsumption()

        If NumericUpDown_DiskCount.Value = 0 Then
            EnableDisableAddDisksButton(False)
        End If

    End Sub

    Private Sub EnableDisableAddDisksButton(ByVal enable As Boolean)
        btnAddDisks.Enabled = enable
    End Sub
    ''' <summary>
    ''' Applies a new disk model. It refuses model changes to existing aggregates in simple mode,
    ''' ties the RAID type to the disk family, and resets the RG size limits and the minimum disk
    ''' count for the model. In advanced mode it also decides whether the new disks may extend the
    ''' last raid group.
    ''' </summary>
    Private Sub ComboBox_DiskSize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_DiskSize.SelectedIndexChanged

        ' A cleared selection, for instance after Add Disks or Cancel, also clears the max-disk
        ' text.
        If ComboBox_DiskSize.SelectedItem Is Nothing Then
            Label_MaxDisks.Text = String.Empty
            Return
        End If


        Dim IsEditingExistingAggr As Boolean

        ' Only a loaded aggregate marked ExistingObject counts as being edited, and only outside
        ' Populate.
        If Me.Populating OrElse Me.isEnabled OrElse CurrentRecordID <= -1 Then
            IsEditingExistingAggr = False
        Else
            IsEditingExistingAggr = True
        End If

        If IsEditingExistingAggr And Not advanceRG Then
            MsgBox("Existing Aggregate is not allowed to change DiskSize")
            ' Populating is raised around the revert, so the re-entrant call made by the DiskModel
            ' setter skips this prompt.
            Me.Populating = True
            DiskModel = FilerDS.Aggregate.FindByAggregateID(Me.CurrentRecordID).DiskType
            Me.Populating = False
            Return
        End If

        ' A LUN forces RAID0 and locks the RAID type list. Switching back to a non-LUN model turns
        ' RAID0 into RAID-DP and unlocks the list.
        If WAFL.GetDiskType(DiskModel) = "LUN" Then
            RAIDType = "RAID0"
            ComboBox_RAIDType.Enabled = False

        Else
            ComboBox_RAIDType.Enabled = True
            If (RAIDType = "RAID0") Then
                RAIDType = "RAID-DP"
            End If
        End If

        ' Both resets move numeric values and so run their handlers, each of which calls UpdateMe.
        ' The RG size ends at WAFL.DefaultRGSize for this model, replacing any value the user
        ' entered.
        ResetRGSizeControl()
        'added for max RG size change and default rg size change for raid0 only.
        ResetMinimumDiskSize()
        UpdateMe(True)

        ' Populate needs only the limits set above; the grid logic below is for interactive
        ' selection.
        If Populating = True Then Return

        If advanceRG = True Then

            Dim rgDiskModel As Object
            Dim clstrID As Int32

            rgDiskModel = getLastRGDiskType()
            clstrID = FilerDS.Filer.FindByFilerID(CInt(ComboBox_Filer.SelectedValue)).ClusterID
            ' "Start as New RG" is forced on when the grid is empty, when the last group is an
            ' existing object, or when that group is already full. Otherwise it is offered only
            ' when the new model has the same ONTAP size as the last group's model.
            If rgDiskModel = "" Or isLastRGExistingobject() Or isLastRGFull() Then
                CheckBox_newRG.Checked = True
                CheckBox_newRG.Enabled = False
            ElseIf WAFL.helperGetDiskOntapSize_GB(CType(rgDiskModel, String), FilerDS) = WAFL.helperGetDiskOntapSize_GB(DiskModel, FilerDS) Then
                CheckBox_newRG.Enabled = True

            Else
                CheckBox_newRG.Checked = True
                CheckBox_newRG.Enabled = False
            End If
        End If


        ' The Add Disks button follows the disk count error left by UpdateMe.
        If ErrorProvider1.GetError(NumericUpDown_DiskCount) = "" Then
            btnAddDisks.Enabled = True
        Else
            btnAddDisks.Enabled = False
        End If

    End Sub

    Private Sub NumericUpDown_RGSize_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDown_RGSize.ValueChanged
        ' A value of zero is reset to 2. The designer minimum is also 2, but ResetRGSizeControl
        ' later replaces the minimum.
        If NumericUpDown_RGSize.Value = 0 Then
            NumericUpDown_RGSize.Value = 2
        End If
        btnAddDisks.Enabled = True
        UpdateMe(True)
    End Sub
    Private Sub NumericUpDown_AggrSnapReserve_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_AggrSnapReserve.ValueChanged
        UpdateMe(True)
    End Sub
    ''' <summary>
    ''' A new RAID type changes the parity count, so the RG size limits and the minimum disk count
    ''' are recomputed before revalidation.
    ''' </summary>
    Private Sub ComboBox_RAIDType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_RAIDType.SelectedIndexChanged
        ResetRGSizeControl()
        'added for change of minimum number of disks
        ResetMinimumDiskSize()
        UpdateMe(True)
    End Sub
    ''' <summary>
    ''' Validates in order (name, disk model, RG size limit, then advanced-layout state) and stops
    ''' at the first failure. After MakeDataRows and the Updated event, an insert clears the name
    ''' and grid for the next aggregate, and an update reloads the saved row through Populate.
    ''' Either way the button stays disabled until the next change.
    ''' </summary>
    Private Sub Button_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Save.Click

        If Not validateAggregateName() Then
            Return
        End If

        If Not advanceRG And DiskModel = "" Then
            MsgBox("Please select disk size!")
            ComboBox_DiskSize.Focus()
            Return
        End If

        ' In advanced mode each batch was checked against WAFL.IsRGSizeValid when it was added.
        If Not advanceRG And Not WAFL.IsRGSizeValid(DiskModel, RAIDType, CInt(RGSize), ONTAPVersion) Then
            MsgBox("RAID group size is greater than maximum size allowed!")
            ComboBox_DiskSize.Focus()
            Return
        End If
        If advanceRG And DataGridView1.Rows.Count = 0 Then
            MsgBox("Advanced RaidGroup Layout is enabled. Click Add Disks button to add disks first.")
            Return

        ElseIf advanceRG And ComboBox_DiskSize.SelectedItem IsNot Nothing Then

            ' A disk model still selected in advanced mode means a batch was chosen but never
            ' added to the grid. Add Disks and Cancel both clear the selection.
            MsgBox("Advanced RaidGroup Layout is enabled. Disk is selected but not added. Click Add Disks button to add disks or click Cancel to cancel the selection.")
            btnAddDisks.Focus()
            Return
        End If

        Dim oldMode As SaveMode

        ' The disabled variant of the current mode is recorded now, because MakeDataRows and
        ' Populate run handlers that change the save mode.
        If SaveButtonMode = SaveMode.Insert Then
            oldMode = SaveMode.DisabledInsert
        ElseIf SaveButtonMode = SaveMode.Update Then
            oldMode = SaveMode.DisabledUpdate
        End If
        MakeDataRows(CInt(CurrentRecordID))
        RaiseEvent Updated(Me, Nothing)

        Dim ThisAggregate As FilerDataSet.AggregateRow

        ' After an insert, CurrentRecordID goes back to -1 so the next save creates another
        ' aggregate. The controller and option settings are kept.
        If oldMode = SaveMode.DisabledInsert Then
            TextBox_AggrName.Text = ""
            ErrorProvider1.SetError(TextBox_AggrName, "")
            CurrentRecordID = -1
            DataGridView1.Rows.Clear()
            myDeletedDisks.Clear()

        Else
            ' Reloading after an update replaces the grid with the stored rows, which now carry
            ' their RGID and DisksID values.
            ThisAggregate = helper.GetAggregateRowByAggrID(CurrentRecordID)
            Populate(ThisAggregate)

        End If


        SaveButtonMode = oldMode

        If Label_AggrChangedMsg.Visible Then Label_AggrChangedMsg.Visible = False
        SetStatus()
    End Sub
    ''' <summary>
    ''' Loads a stored aggregate into the controls. Populating stays True throughout, so handlers
    ''' skip prompts and grid logic. The controller is set before the disk model so the disk list
    ''' belongs to that controller, and in simple mode the RG size and maximum are applied before
    ''' the disk count.
    ''' </summary>
    Public Sub Populate(ByVal aDataRow As FilerDataSet.AggregateRow)

        Populating = True
        ErrorProvider1.Clear()
        CurrentRecordID = aDataRow.AggregateID
        AggregateName = aDataRow.Name
        ' An existing object can only be extended, and isEnabled carries that rule to the
        ' handlers.
        If aDataRow.ExistingObject Then
            Me.isEnabled = False
        Else
            Me.isEnabled = True
        End If
        ' The disk list is rebuilt here only if the controller already matches. Changing the
        ' controller below rebuilds the list in ComboBox_Filer_SelectedIndexChanged, because
        ' Populating is True.
        If diskType <> WAFL.GetDiskType(aDataRow.DiskType) Then
            diskType = WAFL.GetDiskType(aDataRow.DiskType)
            If Controller = helper.GetHostnamebyFilerID(CStr(aDataRow.FilerID)) Then
                populateComboxDiskSize(aDataRow.FilerID)
            End If
        End If

        Controller = helper.GetHostnamebyFilerID(CStr(aDataRow.FilerID))
        If aDataRow.SyncMirrored = True Then
            RadioButton_SyncMirror_Yes.Checked = True
        Else
            RadioButton_SyncMirror_No.Checked = True
        End If
        ' Setting the checkbox runs CheckBox_AdvancedRGLayout_CheckedChanged. With Populating
        ' True, turning it off simply empties the grid instead of converting it, and
        ' PopulateDiskAssignment refills the grid below.
        advanceRG = aDataRow.AdvRGLayout
        ComboBox_RAIDType.SelectedIndex = ComboBox_RAIDType.FindString(aDataRow.RAIDType)
        AggrType = aDataRow.AggrType
        Select Case aDataRow.SnapLock
            Case "None"
                RadioButton_SnapLock_None.Checked = True
            Case "Compliance"
                RadioButton_SnapLock_Compliance.Checked = True

            Case "Enterprise"
                RadioButton_SnapLock_Enterprise.Checked = True

        End Select

        ' SnapReserve is stored as a whole percent, matching the spin box.
        NumericUpDown_AggrSnapReserve.Value = CInt(aDataRow.SnapReserve)

        If Not advanceRG Then
            DiskModel = aDataRow.DiskType
            NumericUpDown_RGSize.Value = aDataRow.RGSize
            If DiskModel <> "" Then
                populateMaxDiskNumber(Me.SyncMirror)
            End If

            ' NumericUpDown throws when Value exceeds Maximum. For a stored count above the
            ' computed limit, Maximum is raised to that count and the error is shown instead.
            If aDataRow.Disks > NumericUpDown_DiskCount.Maximum Then
                ErrorProvider1.SetError(NumericUpDown_DiskCount, "Disk count is exceed the maximum number of disks allowed for the aggregate. The maxinum number allowed is " & NumericUpDown_DiskCount.Maximum)
                EnableDisableAddDisksButton(False)
                NumericUpDown_DiskCount.Maximum = aDataRow.Disks
                If CurrentRecordID < 0 Then
                    SaveButtonMode = SaveMode.DisabledInsert
                Else
                    SaveButtonMode = SaveMode.DisabledUpdate
                End If
            End If

            NumericUpDown_DiskCount.Value = aDataRow.Disks
        Else
            ' In advanced mode the combo box is left empty, because the grid holds the models.
            ComboBox_DiskSize.SelectedIndex = -1
        End If
        PopulateDiskAssignment(aDataRow.AggregateID)

        Populating = False
        ' A freshly loaded aggregate has nothing to save until a control changes.
        SaveButtonMode = SaveMode.DisabledUpdate
        UpdateSpaceConsumption()
        myDeletedDisks.Clear()
        Label_AggrChangedMsg.Visible = False
        GroupBox_Naming.Enabled = isEnabled
        GroupBox_SyncMirror.Enabled = isEnabled
    End Sub

    Private Sub Button_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Clear.Click
        clearform()
    End Sub

    ''' <summary>
    ''' Resets every input to its new-aggregate default. Maximum goes back to 255 before the count
    ''' is set to 14, so the assignment cannot exceed a limit left by an earlier controller. The
    ''' grid is emptied before advanceRG is turned off, so that handler takes its plain clearing
    ''' branch, and Cleared is raised last.
    ''' </summary>
    Private Sub clearform()
        TextBox_AggrName.Clear()
        CurrentRecordID = -1
        ComboBox_DiskSize.SelectedItem = Nothing
        NumericUpDown_AggrSnapReserve.Value = 0
        RadioButton_SnapLock_None.Checked = True
        RadioButton_SyncMirror_No.Checked = True

        ComboBox_RAIDType.SelectedIndex = ComboBox_RAIDType.FindString("RAID-DP")
        ' Clearing the controller runs ComboBox_Filer_SelectedIndexChanged, which flags the
        ' missing controller and disables Save.
        ComboBox_Filer.SelectedItem = Nothing
        NumericUpDown_DiskCount.Maximum = 255
        DiskCount = 14
        AggregateName = ""
        diskType = ""
        DataGridView1.Rows.Clear()
        advanceRG = False
        UpdateMe(True)
        SaveButtonMode = SaveMode.DisabledInsert
        RaiseEvent Cleared(Me, EventArgs.Empty)
    End Sub

    Private Sub TextBox_AggrName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_AggrName.TextChanged
        ' Name changes made by Populate are not validated. Otherwise a valid name refreshes the
        ' save state without recalculating capacity.
        If Populating Then Return
        If validateAggregateName() Then UpdateMe(False)

    End Sub
    ''' <summary>
    ''' Handles a controller choice. It disables Save when no controller is chosen and refreshes the
    ''' disk list when needed. It also applies controller-wide settings: V-series LUNs, SyncMirror
    ''' when FabricMetroCluster is set, and the aggregate bit type for the controller's
    ''' ONTAPVersion.
    ''' </summary>
    Private Sub ComboBox_Filer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Filer.SelectedIndexChanged
        If ComboBox_Filer.SelectedValue Is Nothing Or ComboBox_Filer.SelectedIndex = -1 Then
            ErrorProvider1.SetError(ComboBox_Filer, "Controller is missing")
            Button_Save.Enabled = False
            Return
        Else
            ErrorProvider1.SetError(ComboBox_Filer, "")
            Button_Save.Enabled = True
        End If

        Dim strDiskModel As String
        Dim objStorageSystem As FilerDataSet.StorageSystemRow
        objStorageSystem = helper.GetFilerRowbyHostname(Controller).StorageSystemRow
        If objStorageSystem.Model.StartsWith("V") Then
            isVSeries = True
        Else
            isVSeries = False
        End If
        strDiskModel = Me.DiskModel
        ' The disk list is rebuilt for a new aggregate or during Populate. For a loaded aggregate
        ' it is rebuilt only when the new controller belongs to a different cluster, since disk
        ' sizes are looked up per cluster.
        If Me.CurrentRecordID = -1 Then
            ComboBox_DiskSize.SelectedIndex = -1
            populateComboxDiskSize(CLng(ComboBox_Filer.SelectedValue))
        ElseIf Me.Populating Then
            ComboBox_DiskSize.SelectedIndex = -1
            populateComboxDiskSize(CLng(ComboBox_Filer.SelectedValue))
        ElseIf Not FilerDS.Aggregate.FindByAggregateID(CInt(Me.CurrentRecordID)) Is Nothing Then
            ' After Edit row, "find by" causes a null reference strDiskModel
            If FilerDS.Aggregate.FindByAggregateID(CInt(Me.CurrentRecordID)).FilerRow.StorageSystemRow.ClusterID <> objStorageSystem.ClusterID Then
                ComboBox_DiskSize.SelectedIndex = -1
                populateComboxDiskSize(CLng(ComboBox_Filer.SelectedValue))
            End If
        End If

        ' FabricMetroCluster can turn SyncMirror on; this code never turns it off.
        If Not objStorageSystem.IsFabricMetroClusterNull Then
            If objStorageSystem.FabricMetroCluster Then
                RadioButton_SyncMirror_Yes.Checked = True
            End If
        End If

        ' Versions starting with "8." show the bit-type choice. Outside Populate they default to 2
        ' (64-Bit), and other versions default to 1 (32-Bit).
        If objStorageSystem.ONTAPVersion.StartsWith("8.") Then
            GroupBox_aggrBit.Visible = True
        Else
            GroupBox_aggrBit.Visible = False
        End If
        ' During Populate the stored AggrType is applied separately, so the version default must
        ' not overwrite it.
        If Me.Populating Then
            Return
        Else
            If objStorageSystem.ONTAPVersion.StartsWith("8.") Then
                AggrType = 2
            Else
                AggrType = 1
            End If

        End If
        If validateAggregateName() Then UpdateMe(False)

    End Sub
    Private Sub RadioButton_SnapLock_None_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_SnapLock_None.CheckedChanged
        UpdateMe(False)
    End Sub

    Private Sub RadioButton_SnapLock_Enterprise_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_SnapLock_Enterprise.CheckedChanged
        UpdateMe(False)
    End Sub

    Private Sub RadioButton_SnapLock_Compliance_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_SnapLock_Compliance.CheckedChanged
        UpdateMe(False)
    End Sub



    ''' <summary>
    ''' Runs when the No button is checked or unchecked, so it runs on every SyncMirror change. The
    ''' snap reserve default switches to the project default for plain aggregates, or to the
    ''' SyncMirror setting when that is positive, and otherwise to 5 percent. The SnapReserve setter
    ''' stores 0.05 as 5.
    ''' </summary>
    Private Sub RadioButton_SyncMirror_No_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_SyncMirror_No.CheckedChanged
        UpdateMe(True)
        If Not Me.SyncMirror Then
            ' get default aggr snap reserve
            SnapReserve = GetDefaultSnapReserveAggr() / 100
        ElseIf Me.SyncMirror AndAlso ASPEN_Settings("DefaultSnapReserveSyncMirrorAggregate") > 0 Then
            SnapReserve = ASPEN_Settings("DefaultSnapReserveSyncMirrorAggregate") / 100
        Else
            SnapReserve = 5 / 100
        End If
        UpdateMe(True)
    End Sub
    ''' <summary>
    ''' Clears the form when the aggregate being shown is deleted from the table.
    ''' </summary>
    Private Sub myAggrTable_RowDeleting(ByVal sender As Object, ByVal e As CalreRix.FilerDataSet.AggregateRowChangeEvent) Handles myAggrTable.AggregateRowDeleting
        If e.Row.AggregateID = Me.CurrentRecordID Then clearform()
    End Sub
    ''' <summary>
    ''' Asks WAFL.MaxinumDisksAllowforAggr for the disk limit of the chosen model, controller and
    ''' RAID layout, and applies it to the disk count. In advanced mode the capacity already placed
    ''' in the grid is passed as allocated; simple mode passes 0.
    ''' </summary>
    Private Sub populateMaxDiskNumber(ByVal isSyncMirrorEnabled As Boolean)
        EnableDisableAddDisksButton(True)
        Dim maxDisk As Int32

        Dim ControllerModel As String = helper.GetFilerRowbyHostname(Controller).Model
        Dim controllerdClusterId As Integer
        controllerdClusterId = FilerDS.Filer.FindByFilerID(CInt(ComboBox_Filer.SelectedValue)).ClusterID
        Dim allocated As Long = 0

        If advanceRG = True Then

            allocated = CLng(getAllocatedCapacityMBSize(ONTAPVersion))

            maxDisk = WAFL.MaxinumDisksAllowforAggr(DiskModel, _
                                                ONTAPVersion, _
                                                RAIDType, _
                                                CInt(NumericUpDown_RGSize.Value), _
                                                isSyncMirrorEnabled, _
                                                allocated, _
                                                ControllerModel, _
                                                FilerDS, _
                                                CType(AggrType, SDS_Globals.AggregateType))

        Else
            maxDisk = WAFL.MaxinumDisksAllowforAggr(DiskModel, _
                                                ONTAPVersion, _
                                                RAIDType, _
                                                CInt(NumericUpDown_RGSize.Value), _
                                                isSyncMirrorEnabled, _
                                                0, _
                                                ControllerModel, _
                                                FilerDS, _
                                                CType(AggrType, SDS_Globals.AggregateType))


        End If

        Label_MaxDisks.Text = "Max Disks: " & maxDisk
        ' Maximum is lowered only when the current count fits, because a Maximum below Value would
        ' cut the count silently. An oversized count is kept and flagged instead, and saving is
        ' disabled.
        If NumericUpDown_DiskCount.Value > maxDisk Then
            ErrorProvider1.SetError(NumericUpDown_DiskCount, "Disk count is exceed the maximum number of disks allowed for the aggregate. The maxinum number allowed is " & maxDisk)
            EnableDisableAddDisksButton(False)
            If CurrentRecordID < 0 Then
                SaveButtonMode = SaveMode.DisabledInsert
            Else
                SaveButtonMode = SaveMode.DisabledUpdate
            End If
        Else
            NumericUpDown_DiskCount.Maximum = maxDisk
        End If
        If NumericUpDown_DiskCount.Value = 0 Then
            EnableDisableAddDisksButton(False)
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from one aggregate's stored raid groups. Each group's first disk row is
    ''' marked "Y" and its later rows "N". The stored RGID, DisksID and ExistingObject values are
    ''' carried along so MakeDataRows updates those rows instead of recreating them, and the rows
    ''' are sorted by RG number at the end.
    ''' </summary>
    Private Sub PopulateDiskAssignment(ByVal aggrID As Long)
        DataGridView1.Rows.Clear()
        Dim rgrow As FilerDataSet.RaidGroupRow
        Dim rgid As Long
        Dim raidgroupdisks As FilerDataSet.RaidGroupDisksRow
        Dim isNewRaidGroup As String
        Dim rows() As DataRow
        Dim count As Int32 = 0
        Dim i As Int32

        isNewRaidGroup = "Y"
        ' RG numbers are assigned by AddNewDiskDataGridViewRow as rows arrive. "N" rows keep the
        ' previous row's number because Populating is True.
        rows = FilerDS.RaidGroup.Select("Aggregateid =" & aggrID)
        For i = 0 To rows.Length - 1
            rgrow = rows(i)
            rgid = rgrow.RAIDGroupID
            isNewRaidGroup = "Y"
            For Each raidgroupdisks In rgrow.GetRaidGroupDisksRows

                AddNewDiskDataGridViewRow(raidgroupdisks.Disks, rgrow.RGSize, raidgroupdisks.DiskSize, isNewRaidGroup, rgrow.RAIDGroupID, raidgroupdisks.DisksID, rgrow.ExistingObject, True)
                isNewRaidGroup = "N"
            Next
            count = count + 1
        Next
        DataGridView1.Sort(DataGridView1.Columns("RGNumber"), ListSortDirection.Ascending)

    End Sub
    ''' <summary>
    ''' Adds the selected disk model and count to the grid as one batch, after checking the RG size,
    ''' the disk family and the last-group rule. With "Start as New RG" unchecked, the batch first
    ''' tops up the last group. SyncMirror adds half the count because the grid shows one plex, and
    ''' the selection is then cleared so Save no longer sees a pending batch.
    ''' </summary>
    Private Sub btnAddDisks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddDisks.Click
        Dim newRG As String
        Dim diskshelftype As String
        Dim rowsCount As Int32

        ' In case add many with the same disk model

        diskshelftype = WAFL.GetDiskType(DiskModel)
        rowsCount = DataGridView1.Rows.Count

        If DiskModel = "" Then
            MsgBox("Please select disk size")
            ComboBox_DiskSize.Focus()
            Return
        Else

            If Not WAFL.IsRGSizeValid(DiskModel, RAIDType, CInt(RGSize), ONTAPVersion) Then
                MsgBox("RAID group size is greater than maximum size allowed!")
                ComboBox_DiskSize.Focus()
                Return
            Else
                ' diskType is the family of the first grid row and is empty while the grid is
                ' empty, so the first batch sets the family and later batches must match it.
                If Not (diskType = "" OrElse diskType = diskshelftype) Then
                    MsgBox(diskType & " Disks and " & diskshelftype & " Disks are not allowed to be mixed in the same aggregate!")
                    Return
                End If

            End If
        End If
        If WAFL.ValidDiskCountForRG(DiskCount, CLng(NumericUpDown_RGSize.Value), RAIDType) Then
            ErrorProvider1.SetError(NumericUpDown_DiskCount, "")
        Else
            ErrorProvider1.SetError(NumericUpDown_DiskCount, "No enough disks for last RaidGroup")
            EnableDisableAddDisksButton(False)
            If CurrentRecordID < 0 Then
                SaveButtonMode = SaveMode.DisabledInsert
            Else
                SaveButtonMode = SaveMode.DisabledUpdate
            End If
            Return
        End If
        newRG = "Y"
        If CheckBox_newRG.Checked = False And DataGridView1.Rows.Count > 0 Then newRG = "N"

        ' for SyncMirror Aggr
        If SyncMirror = True Then
            Dim newDiskCount As Integer = CInt(DiskCount / 2)
            AddNewDiskDataGridViewRow(newDiskCount, CInt(RGSize), DiskModel, newRG)
        Else
            AddNewDiskDataGridViewRow(CInt(DiskCount), CInt(RGSize), DiskModel, newRG)
        End If

        If rowsCount = 0 Then
            populateComboxDiskSize(CLng(ComboBox_Filer.SelectedValue))
        End If
        btnAddDisks.Enabled = False
        ComboBox_DiskSize.SelectedItem = Nothing
        ' The notice tells the user that an existing aggregate's grid has changed but is not yet
        ' saved.
        If (SaveButtonMode = SaveMode.Update) Then
            Label_AggrChangedMsg.Visible = True
        Else
            Label_AggrChangedMsg.Visible = False
        End If
        EnableDisableDeleteDisksButton()
    End Sub
    ''' <summary>
    ''' Removes the selected grid rows after confirmation. Rows marked ExistingObject are refused,
    ''' and removed rows with a DisksID are queued in myDeletedDisks for the next save. When a
    ''' persisted row was removed, the raid group numbers are closed up and the save mode switches
    ''' to Update.
    ''' </summary>
    Private Sub btn_deleteDisks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_deleteDisks.Click
        Dim intResult
        Dim delete As Boolean = False
        intResult = MsgBox("Are you sure you want to delete selected RaidGroup?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, MsgBoxStyle), "Delete RaidGroup")
        If intResult = MsgBoxResult.Yes Then
            Dim dgr As DataGridViewRow
            For Each dgr In DataGridView1.SelectedRows

                If dgr.Cells("ExistingObject").Value Then
                    MsgBox("Existing RaidGroups are not allowed to be deleted!")
                Else
                    Dim disksid As Int64
                    disksid = CInt(dgr.Cells("disksId").Value)
                    DataGridView1.Rows.Remove(dgr)
                    ' Clearing the disk model runs the disk-size handler with no selection, which
                    ' clears the max-disk label.
                    DiskModel = ""
                    If disksid <> -1 Then

                        myDeletedDisks.Add(disksid)
                        delete = True
                    End If
                End If
            Next
            If DataGridView1.Rows.Count > 0 Then
                If delete Then
                    SaveButtonMode = SaveMode.Update
                    Dim rgnum As Int32 = -1
                    Dim lastRgnum As Int32 = -1
                    Dim oldRgnum As Int32 = -1
                    ' Walks the rows in order and renumbers a group whose number skips one,
                    ' marking that row "Y" so MakeDataRows treats it as a group start. For
                    ' example, numbers 0 and 2 after deleting group 1 become 0 and 1.
                    For Each RaidRow As DataGridViewRow In DataGridView1.Rows
                        rgnum = RaidRow.Cells("RGNumber").Value
                        If rgnum <> oldRgnum Then
                            oldRgnum = rgnum
                            If rgnum <> lastRgnum + 1 Then
                                RaidRow.Cells("RGNumber").Value = lastRgnum + 1
                                RaidRow.Cells("isNewRG").Value = "Y"
                            End If
                            lastRgnum += 1
                        ElseIf rgnum <> lastRgnum Then
                            RaidRow.Cells("RGNumber").Value = lastRgnum
                        End If
                    Next
                    If ComboBox_Filer.SelectedValue IsNot Nothing Then
                        populateComboxDiskSize(CLng(ComboBox_Filer.SelectedValue))
                    End If
                End If
            End If
            If (SaveButtonMode = SaveMode.Update) Then
                Label_AggrChangedMsg.Visible = True
            Else
                Label_AggrChangedMsg.Visible = False
            End If
        End If
        EnableDisableDeleteDisksButton()
    End Sub
    ''' <summary>
    ''' Checks the name three ways: it must not be blank, must pass IsValidAggrVolName, and must
    ''' pass helper.CheckForExistingFilerAggrCombo for this controller and CurrentRecordID. The
    ''' first failure sets the error and disables Save. Success clears the error but never
    ''' re-enables Save; the callers' UpdateMe does that through SaveButtonMode.
    ''' </summary>
    Private Function validateAggregateName() As Boolean
        If AggregateName.Trim() = "" Then
            ErrorProvider1.SetError(TextBox_AggrName, "Aggregate name is missing")
            Button_Save.Enabled = False
            Return False
        Else
            ErrorProvider1.SetError(TextBox_AggrName, "")
        End If

        ' Validate aggregate name
        If Not ASPEN_Util.IsValidAggrVolName(TextBox_AggrName.Text) Then
            ErrorProvider1.SetError(TextBox_AggrName, "Invalid Aggregate Name")
            Button_Save.Enabled = False
            Return False

        Else
            ErrorProvider1.SetError(TextBox_AggrName, "")
        End If

        ' Check for existing aggregate name
        If helper.CheckForExistingFilerAggrCombo(Controller, AggregateName, CurrentRecordID) Then
            ErrorProvider1.SetError(TextBox_AggrName, "Duplicate Aggregate Name " & "on this filer")
            Button_Save.Enabled = False
            Return False
        Else
            ErrorProvider1.SetError(TextBox_AggrName, "")
        End If


        Return True
    End Function

    Private Sub EnableDisableDeleteDisksButton()

        ' Delete needs at least one selected row.
        btn_deleteDisks.Enabled = (DataGridView1.Rows.Count > 0) And (DataGridView1.SelectedRows.Count > 0)

    End Sub
    ''' <summary>
    ''' Turning the layout on shows the grid and its buttons and clears the disk selection, so every
    ''' disk goes through Add Disks. Turning it off outside Populate folds the grid back into the
    ''' simple fields: only rows of the first row's disk model are kept, and their counts are
    ''' summed. The first mismatching row asks for confirmation, and a No re-checks the box and
    ''' stops.
    ''' </summary>
    Private Sub CheckBox_AdvancedRGLayout_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_AdvancedRGLayout.CheckedChanged
        ' Shadows the DiskCount property, so the property is reached as Me.DiskCount below.
        Dim DiskCount As Object
        Dim leavingDiskModelString As Object
        Dim clearExistingModel As Boolean
        If CheckBox_AdvancedRGLayout.Checked Then
            GroupBox_RGLayout.Visible = True
            btnAddDisks.Visible = True
            btn_cancelDisk.Visible = True
            CheckBox_newRG.Visible = True
            ComboBox_DiskSize.SelectedItem = Nothing
            Me.EnableDisableDeleteDisksButton()
        Else
            If (Not Me.Populating) And (DataGridView1.Rows.Count > 0) Then

                leavingDiskModelString = DataGridView1.Rows(0).Cells("DiskSize").Value
                DiskCount = 0
                clearExistingModel = False
                Dim row As DataGridViewRow
                DataGridView1.SelectAll()
                For Each row In DataGridView1.SelectedRows
                    ' Example: rows of 14 and 6 disks of one model plus 8 of another. After
                    ' confirming, the 8-disk row is removed and the count becomes 20, or 40 with
                    ' SyncMirror since the grid shows one plex.
                    If row.Cells("DiskSize").Value = leavingDiskModelString Then
                        DiskCount += CInt(row.Cells("Disks").Value)
                    Else
                        Dim disksId As Long
                        disksId = CInt(row.Cells("disksId").Value)
                        If clearExistingModel Then
                            DataGridView1.Rows.Remove(row)
                            If disksId > -1 Then myDeletedDisks.Add(disksId)
                        Else
                            If MsgBox("Mixed Disk size is configured in Aggregate. If you disable Advanced RG Layout, only the first disk size will be kept. Are you sure you want to continue", _
                                  MsgBoxStyle.YesNo, "Disable Advanced RG Layout") = MsgBoxResult.Yes Then
                                clearExistingModel = True
                                DataGridView1.Rows.Remove(row)
                                If disksId > -1 Then
                                    myDeletedDisks.Add(disksId)
                                End If

                            Else
                                ' Re-checking re-enters this handler's checked branch, which
                                ' restores the grid buttons and clears the disk selection.
                                CheckBox_AdvancedRGLayout.Checked = True
                                Return
                            End If

                        End If
                    End If
                Next
                ' for SyncMirror Aggr
                If SyncMirror = True Then DiskCount = DiskCount * 2
                DataGridView1.ClearSelection()
                GroupBox_RGLayout.Visible = False
                btnAddDisks.Visible = False
                btn_cancelDisk.Visible = False
                CheckBox_newRG.Visible = False

                DiskModel = leavingDiskModelString
                ' Maximum is restored before the new count is written, so a limit from the
                ' advanced layout cannot reject it.
                NumericUpDown_DiskCount.Maximum = 255
                Me.DiskCount = DiskCount
            Else
                ' With no rows, or during Populate, the grid is simply emptied.
                DataGridView1.Rows.Clear()
                GroupBox_RGLayout.Visible = False
                btnAddDisks.Visible = False
                btn_cancelDisk.Visible = False
                CheckBox_newRG.Visible = False
            End If
        End If

    End Sub
    ''' <summary>
    ''' Adds one grid row with its cells already filled: Mono raises RowsAdded for Rows.Add(values)
    ''' before it sets the values, and DataGridView1_RowAdded reads the first row's disk size.
    ''' </summary>
    Private Sub AddDiskRow(ByVal values As Object())
        Dim row As DataGridViewRow = CType(DataGridView1.RowTemplate.Clone(), DataGridViewRow)
        row.CreateCells(DataGridView1)
        For i As Integer = 0 To row.Cells.Count - 1
            row.Cells(i).Value = values(i)
        Next
        DataGridView1.Rows.Add(row)
    End Sub
    ''' <summary>
    ''' Appends grid rows for a batch of disks. Cells go into StringVals in column order: RGID,
    ''' DisksID, RGNumber, DiskSize, Disks, RaidGroupSize, IsNewRG, ExistingObject. With newRG "N"
    ''' outside Populate, the batch first fills the last raid group. The rest is split into groups
    ''' of myRGSize, each a "Y" row numbered one above the last row.
    ''' </summary>
    Private Sub AddNewDiskDataGridViewRow(ByVal myDiskcount As Int32, _
    ByVal myRGSize As Int32, _
    ByVal myDiskModel As String, _
    ByVal newRG As String, _
    Optional ByVal rgid As Long = -1, _
    Optional ByVal disksid As Long = -1, _
    Optional ByVal isExisting As Boolean = False, _
    Optional ByVal isPopulating As Boolean = False)

        Dim rowToCheck As Int32
        Dim newrows As Int32
        Dim i As Int32
        Dim StringVals(8) As Object
        Dim myRGNumber As Int32 = 0

        'If add dist to an existing raidgroup, 
        If newRG = "N" Then
            ' During Populate an "N" row is a stored continuation row. It goes to the loop below
            ' unchanged and keeps the previous row's RG number.
            If Not Populating Then
                rowToCheck = DataGridView1.Rows.GetLastRow(DataGridViewElementStates.Visible)
                Dim ExistingDiskCount, RaidGroup_Size As Int32
                ExistingDiskCount = CInt(DataGridView1.Rows(rowToCheck).Cells(4).Value)
                RaidGroup_Size = CInt(DataGridView1.Rows(rowToCheck).Cells(5).Value)

                Dim DiskModelString As String
                DiskModelString = DataGridView1.Rows(rowToCheck).Cells(3).Value
                rowToCheck = DataGridView1.Rows.GetLastRow(DataGridViewElementStates.Visible)
                ' With the same model, the last row's count grows; for example, 10 of 14 plus 8
                ' becomes 14 with 4 left. A different model adds a second row in the same group,
                ' sharing its RGID and capped by the free slots.
                If (ExistingDiskCount < RaidGroup_Size) And (myDiskModel = DiskModelString) Then
                    If (myDiskcount > (RaidGroup_Size - ExistingDiskCount)) Then
                        DataGridView1.Rows(rowToCheck).Cells(4).Value = RaidGroup_Size
                        myDiskcount = myDiskcount - (RaidGroup_Size - ExistingDiskCount)
                    Else
                        DataGridView1.Rows(rowToCheck).Cells(4).Value = ExistingDiskCount + myDiskcount
                        myDiskcount = 0
                    End If
                ElseIf (ExistingDiskCount < RaidGroup_Size) And (myDiskModel <> DiskModelString) Then
                    StringVals(0) = CInt(DataGridView1.Rows(rowToCheck).Cells(0).Value)
                    StringVals(1) = -1
                    StringVals(2) = DataGridView1.Rows(rowToCheck).Cells(2).Value
                    StringVals(3) = myDiskModel
                    'should not just add a fixed number of disks here'
                    'myDiskCount is the total number of disks need to be added. 
                    ' Needs to check oversize of raid group
                    If (myDiskcount > (RaidGroup_Size - ExistingDiskCount)) Then
                        StringVals(4) = (RaidGroup_Size - ExistingDiskCount)
                        myDiskcount = myDiskcount - (RaidGroup_Size - ExistingDiskCount)
                    Else
                        StringVals(4) = myDiskcount
                        myDiskcount = 0
                    End If
                    StringVals(5) = myRGSize
                    StringVals(6) = newRG
                    StringVals(7) = isExisting
                    AddDiskRow(StringVals)
                End If
                ' Whatever remains must start new raid groups. A full last group leaves the whole
                ' batch for them.
                newRG = "Y"
            End If
        End If
        If myDiskcount = 0 Then Return
        ' Example: 30 disks with RG size 14 give 30 \ 14 = 2, plus 1 for the remainder, so three
        ' rows of 14, 14 and 2.
        If myDiskcount > myRGSize Then
            newrows = myDiskcount \ myRGSize
            If myDiskcount Mod myRGSize > 0 Then newrows += 1
        Else
            newrows = 1
        End If
        For i = 0 To newrows - 1
            StringVals(0) = rgid
            StringVals(1) = disksid

            ' set raid group number based on existing raidgroup and newRG value "Y/N"
            rowToCheck = DataGridView1.Rows.GetLastRow(DataGridViewElementStates.Visible)

            ' An empty grid starts at RG number 0. Otherwise a row continues the last row's number
            ' only when it is a single "N" row, and takes the next number in every other case.
            If rowToCheck > -1 Then
                If newrows = 1 And newRG = "N" Then
                    myRGNumber = DataGridView1.Rows(rowToCheck).Cells("RGNumber").Value
                Else
                    myRGNumber = DataGridView1.Rows(rowToCheck).Cells("RGNumber").Value + 1
                End If
            End If
            StringVals(2) = myRGNumber
            StringVals(3) = myDiskModel
            ' Every row gets a full group except possibly the last.
            If (myDiskcount - (i * myRGSize)) > myRGSize Then
                StringVals(4) = myRGSize
            Else
                StringVals(4) = myDiskcount - (i * myRGSize)
            End If
            StringVals(5) = myRGSize
            StringVals(6) = newRG
            StringVals(7) = isExisting
            AddDiskRow(StringVals)
        Next i
    End Sub
    ''' <summary>
    ''' Outside Populate, the first row added fixes diskType, which btnAddDisks_Click uses to keep
    ''' one disk family per aggregate.
    ''' </summary>
    Private Sub DataGridView1_RowAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
        If e.RowIndex = 0 And Not Populating Then
            diskType = WAFL.GetDiskType(DataGridView1.Rows(0).Cells("DiskSize").Value)
        End If
    End Sub
    ''' <summary>
    ''' Emptying the grid outside Populate frees the disk family, and every removal recalculates
    ''' capacity.
    ''' </summary>
    Private Sub DataGridView1_RowRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
        If DataGridView1.Rows.Count = 0 And Not Populating Then
            diskType = ""
        End If
        If Not Populating Then
            UpdateMe(True)
        End If
    End Sub

    ''' <summary>
    ''' Returns the disk model of the last row, or "" for an empty grid.
    ''' </summary>
    Private Function getLastRGDiskType() As String
        Dim i As Integer
        i = DataGridView1.Rows.GetLastRow(DataGridViewElementStates.Visible)
        If i > -1 Then
            Return DataGridView1.Rows(i).Cells("DiskSize").Value
        End If
        Return ""

    End Function

    ''' <summary>
    ''' An empty grid reports True, so a new raid group is forced.
    ''' </summary>
    Private Function isLastRGExistingobject() As Boolean
        Dim i As Integer
        i = DataGridView1.Rows.GetLastRow(DataGridViewElementStates.Visible)
        If i > -1 Then
            Return DataGridView1.Rows(i).Cells("ExistingObject").Value
        End If
        Return True
    End Function
    ''' <summary>
    ''' Sums the capacity in MB already placed in the grid, for the advanced-mode disk limit; in
    ''' simple mode it returns 0. Rows without a disk model are skipped.
    ''' </summary>
    Public Function getAllocatedCapacityMBSize(ByVal ontapVersion As String)

        Dim allocated As Long = 0
        Dim controllerdClusterId As Integer
        Dim myDiskModelUsed As String
        Dim diskCapcity, ontapDiskRawSizeinGB, diskRightSizeinMB As Long
        Dim rg_total_disks As Int32 = 0
        Dim parity As Int32 = WAFL.ParityDisksPerRG(RAIDType)
        rg_total_disks = 0

        controllerdClusterId = FilerDS.Filer.FindByFilerID(CInt(ComboBox_Filer.SelectedValue)).ClusterID
        If advanceRG = True Then
            For Each RaidRow As DataGridViewRow In DataGridView1.Rows
                myDiskModelUsed = RaidRow.Cells("DiskSize").Value
                If myDiskModelUsed = "" Then Continue For

                rg_total_disks = RaidRow.Cells("Disks").Value
                diskCapcity = WAFL.helperGetHighCapacitySize_MB(myDiskModelUsed, FilerDS)
                ontapDiskRawSizeinGB = WAFL.helperGetDiskRAWSize_GB(myDiskModelUsed, FilerDS)
                diskRightSizeinMB = WAFL.helperGetDiskRightSize_MB(myDiskModelUsed, FilerDS)
                ' for new raidgroup, take count for system resved disk space
                ' for existing raidgroup, take whatever the raidgroup size value
                If RaidRow.Cells("IsNewRG").Value = "N" Then
                    ' "N" rows add their full high-capacity size here instead of the
                    ' version-dependent amount below.
                    allocated = allocated + (rg_total_disks * diskCapcity)
                ' Versions 7.0 to 7.2 count every disk at the high-capacity size. For other rows, versions 7.3 and
                ' 8.x count only the row's disks minus the parity count, at the right-sized MB.
                ' Other versions add nothing.
                ElseIf ontapVersion.StartsWith("7.2") Or ontapVersion.StartsWith("7.1") Or ontapVersion.StartsWith("7.0") Then
                    allocated = allocated + (rg_total_disks * diskCapcity)
                ElseIf ontapVersion.StartsWith("7.3") Or ontapVersion.StartsWith("8.") Then
                    allocated = allocated + ((rg_total_disks - parity) * diskRightSizeinMB)
                End If

            Next
        End If

        Return allocated

    End Function

    ''' <summary>
    ''' Drops a pending disk selection in advanced mode and removes its preview from the capacity
    ''' figures.
    ''' </summary>
    Private Sub btn_cancelDisk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_cancelDisk.Click
        ComboBox_DiskSize.SelectedItem = Nothing
        UpdateSpaceConsumption()

    End Sub
    ''' <summary>
    ''' Fills the disk list for a controller. With SDS_Globals.Feature_Advanced the entries are the
    ''' distinct disk types of the controller's DiskAllocation rows; otherwise they are every drive
    ''' the data manager marks SDS_IsEnabled "yes". V-series controllers also get their cluster's
    ''' LUN names, and a negative ID leaves the list empty.
    ''' </summary>
    Private Sub populateComboxDiskSize(ByVal filerID As Long)
        ComboBox_DiskSize.Items.Clear()

        If filerID < 0 Then Return
        Dim filerRow As FilerDataSet.FilerRow
        Dim diskAllocationRow As FilerDataSet.DiskAllocationRow
        Dim drv As GaldaLor.Synergy.Data.DM.DriveRow

        filerRow = FilerDS.Filer.FindByFilerID(CInt(filerID))

        If SDS_Globals.Feature_Advanced Then
            If filerRow.GetDiskAllocationRows().Length > 0 Then
                For Each diskAllocationRow In filerRow.GetDiskAllocationRows()
                    ' FindStringExact keeps each disk type listed once.
                    If ComboBox_DiskSize.FindStringExact(diskAllocationRow.DiskType) < 0 Then
                        ComboBox_DiskSize.Items.Add((diskAllocationRow.DiskType))

                    End If
                Next
            End If
        Else
            For Each drv In SynergyDataManager.getInstance.getDM.Drive.Rows
                If Not (drv.IsSDS_IsEnabledNull) AndAlso drv.SDS_IsEnabled = "yes" Then
                    ComboBox_DiskSize.Items.Add(drv.SDS_DriveName)
                End If
            Next
        End If

        If Me.isVSeries Then
            For Each VsLUN As FilerDataSet.VSeriesLUNRow In FilerDS.StorageSystem.FindByClusterID(filerRow.ClusterID).GetVSeriesLUNRows
                ComboBox_DiskSize.Items.Add((VsLUN.VSeriesLunName))
            Next
        End If
        ' Sorted keeps the list alphabetical, whichever source filled it.
        ComboBox_DiskSize.Sorted = True
    End Sub


    Private Sub UserControl_Aggregates_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        'comboboxdisk size is not populated prior aggregate control add in Aggregateported 
        If Not Initialized Or project.initializing Then Return ' initializing check to prevent constant beeping during imports

        ' The disk list is refreshed every time the control becomes visible with a controller
        ' selected and no disk model chosen.
        If Not ComboBox_Filer.SelectedItem Is Nothing AndAlso ComboBox_DiskSize.SelectedItem Is Nothing Then
            populateComboxDiskSize(CLng(ComboBox_Filer.SelectedValue))
        End If

    End Sub

    ''' <summary>
    ''' For an over-allocated aggregate the bar shows the raw percentage, such as "120%", instead of
    ''' its own text.
    ''' </summary>
    Private Sub ProgressBarAdv2_ValueChanged(ByVal sender As Object, ByVal e As Syncfusion.Windows.Forms.Tools.ProgressBarValueChangedEventArgs) Handles ProgressBarAdv2.ValueChanged
        If AggregatePercentage <> "" Then
            e.Text = AggregatePercentage & "%"
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' True when the disks of all rows sharing the last row's RG number reach that row's
    ''' RaidGroupSize. For example, rows of 8 and 4 in a group of size 14 total 12, so the result is
    ''' False. An empty grid counts as full.
    ''' </summary>
    Private Function isLastRGFull() As Boolean
        Dim i As Integer
        Dim lastRgSize
        Dim diskStillAdd
        i = DataGridView1.Rows.GetLastRow(DataGridViewElementStates.Visible)
        If i > -1 Then
            lastRgSize = DataGridView1.Rows(i).Cells("RaidGroupSize").Value
            diskStillAdd = 0
            For Each RaidRow As DataGridViewRow In DataGridView1.Rows
                If RaidRow.Cells("RGNumber").Value <> DataGridView1.Rows(i).Cells("RGNumber").Value Then
                    Continue For
                End If
                diskStillAdd += RaidRow.Cells("disks").Value

            Next
            If diskStillAdd < lastRgSize Then
                Return False

            Else
                Return True
            End If

        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' The two radio buttons share a group box, so this handler also runs when 64-Bit is chosen and
    ''' covers both.
    ''' </summary>
    Private Sub RadioButton_32Bit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_32Bit.CheckedChanged
        UpdateMe(False)


    End Sub

    Private Sub DataGridView1_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
        ' Only a non-empty selection refreshes the Delete button.
        If DataGridView1.SelectedRows.Count > 0 Then
            EnableDisableDeleteDisksButton()
        End If
    End Sub

    ''' <summary>
    ''' Applies the RAID type's minimum and the model's maximum to the RG size, then sets it to
    ''' WAFL.DefaultRGSize. The value is raised before Minimum, and each assignment runs
    ''' NumericUpDown_RGSize_ValueChanged and therefore UpdateMe.
    ''' </summary>
    Private Sub ResetRGSizeControl()
        Dim min As Object
        '---new template minimum disks per raidgroup needs to be multiple of ParityDisks in raidtype + 1
        min = WAFL.MinDisksPerRG(RAIDType)
        ' set RG Size Default value
        If NumericUpDown_RGSize.Value < min Then NumericUpDown_RGSize.Value = min
        NumericUpDown_RGSize.Minimum = min
        NumericUpDown_RGSize.Value = min
        ' get default aggr RG size

        NumericUpDown_RGSize.Maximum = WAFL.MaxRGSize(DiskModel, RAIDType, ONTAPVersion)
        NumericUpDown_RGSize.Value = WAFL.DefaultRGSize(DiskModel, RAIDType)

    End Sub

    'implemented function to set minimum number of disks
    'Rev. 1.0.26.0
    'added to fix bug for template 2 required 15 aggregates
    'need tovalidate min disks entered by user is a multiple of parity disks + 1
    Private Sub ResetMinimumDiskSize()
        ' The disk count is raised to the RAID type's minimum before that minimum is applied. The
        ' change also runs the disk count handler.
        Dim min As Object

        min = WAFL.MinDisksPerRG(RAIDType)
        If NumericUpDown_DiskCount.Value < min Then NumericUpDown_DiskCount.Value = min
        NumericUpDown_DiskCount.Minimum = min

    End Sub

End Class
