Imports Plugin_Interface

Imports CalreRix
Imports CalreRix.SDS_Globals

Partial Public Class UserControl_Flexvols
    Inherits SDSBaseUserControl

#Region "Variables"

    'Updated means this form changed the underlying dataset
    ' Cleared means the user clicked the clear button

    Public Shadows AutoSize As Boolean
    ''' <summary>
    ''' Key of the FlexVol row being edited, or -1 while adding a new volume; UpdateMe, SetStatus
    ''' and Button_Save_Click branch on it, MakeDataRows sets it after an update, and clearform puts
    ''' it back to -1.
    ''' </summary>
    Public CurrentRecordID As Long = -1
#End Region

#Region "Methods"

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Enables the autogrow and autodelete controls from their own check boxes, but enables
    ''' try-first only when both boxes are checked. For example, autogrow on and autodelete off
    ''' leaves increment and max enabled while try-first and every autodelete control are disabled.
    ''' </summary>
    Public Sub CheckTryFirstAndAutoGrow()

        Dim useAutogrow As Boolean
        If CheckBox_AutoDelete.Checked AndAlso CheckBox_AutoGrow.Checked Then
            useAutogrow = True
        Else
            useAutogrow = False
        End If

        Dim AutoGrow As Boolean = CheckBox_AutoGrow.Checked
        Dim AutoDelete As Boolean = CheckBox_AutoDelete.Checked

        ComboBox_TryFirst.Enabled = useAutogrow
        Label_TryFirst.Enabled = useAutogrow

        NumericUpDown_AutoGrowIncrement.Enabled = AutoGrow
        NumericUpDown_AutoGrowMax.Enabled = AutoGrow
        ComboBox_AutoGrowIncrementUnit.Enabled = AutoGrow
        ComboBox_AutoGrowMaxUnit.Enabled = AutoGrow
        Label_AutoGrowIncrement.Enabled = AutoGrow
        Label_AutoGrowMax.Enabled = AutoGrow

        Label_Trigger.Enabled = AutoDelete
        Label_TargetFreeSpace.Enabled = AutoDelete
        Label_DeleteOrder.Enabled = AutoDelete
        Label_Commitment.Enabled = AutoDelete
        ComboBox_Commitment.Enabled = AutoDelete
        ComboBox_DeleteOrder.Enabled = AutoDelete
        ComboBox_Trigger.Enabled = AutoDelete
        NumericUpDown_TargetFreeSpace.Enabled = AutoDelete

        Label_TargetPercentage.Enabled = AutoDelete
        Label_DeferDelete.Enabled = AutoDelete
        ComboBox_DeferDelete.Enabled = AutoDelete
        ' The prefix box is made visible here when defer-delete is "prefix"; this method never
        ' hides it, and its Enabled state still follows autodelete.
        If ASPEN_Util.GetComboBoxValue(ComboBox_DeferDelete, Nothing) = "prefix" Then
            TextBox_Prefix.Visible = True
        End If
        TextBox_Prefix.Enabled = AutoDelete

        ComboBox_DestroyList.Enabled = AutoDelete
        Label_DestroyList.Enabled = AutoDelete

        Label_DestroyList.Enabled = AutoDelete
        ' Destroy-list controls are shown only when commitment is "destroy", whatever the
        ' autodelete box says; their Enabled state was already set from autodelete above.
        If ASPEN_Util.GetComboBoxValue(ComboBox_Commitment, Nothing) = "destroy" Then
            ComboBox_DestroyList.Visible = True
            Label_DestroyList.Visible = True
        Else
            ComboBox_DestroyList.Visible = False
            Label_DestroyList.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the aggregate list from the aggregates of the controller named by the Controller
    ''' property, and does nothing while no controller is selected.
    ''' </summary>
    Public Sub PopulateAggrsComboBox()

        If ComboBox_Filer.SelectedItem Is Nothing Then
            Exit Sub
        End If

        ' The controller is resolved by hostname through Controller, not by the combo's
        ' SelectedValue.
        Dim FilerID As Long = helper.GetFilerIDbyHostname(Controller)
        ComboBox_Aggregate.Items.Clear()

        ComboBox_Aggregate.SelectedItem = Nothing

        Dim rows() As DataRow
        Dim row As FilerDataSet.AggregateRow
        ' DataTable.Select returns an empty array when no aggregate matches, which leaves the list
        ' empty.
        rows = FilerDS.Aggregate.Select("FilerID = " & FilerID)

        Dim i As Integer

        For i = 0 To rows.Length - 1
            row = rows(i)
            ComboBox_Aggregate.Items.Add(row.Name)
        Next

    End Sub

    ''' <summary>
    ''' Appends every hostname in the Filer table without clearing the existing items first, so each
    ''' call adds the full list again.
    ''' </summary>
    Public Sub PopulateControllersComboBox()
        If ComboBox_Filer.SelectedItem Is Nothing Then

        End If


        For Each row As FilerDataSet.FilerRow In FilerDS.Filer
            ComboBox_Filer.Items.Add(row.Hostname)
        Next

    End Sub

    ''' <summary>
    ''' Binds the controller combo, aggregate combo and volume grid to the project's tables and
    ''' caches table references. It must run before the form is used, because every lookup through
    ''' FilerDS and the aggregate filter depend on it.
    ''' </summary>
    Public Overrides Sub SetProject(ByRef proj As SDSProject)
        MyBase.SetProject(proj)

        ' The combo displays hostnames, but its SelectedValue is the FilerID, which the controller
        ' change handler puts into the aggregate filter.
        ComboBox_Filer.DataSource = FilerDS.Filer
        ComboBox_Filer.DisplayMember = "Hostname"
        ComboBox_Filer.ValueMember = "FilerID"

        ' The aggregates are bound through a DataView so that changing RowFilter narrows the list
        ' to one controller; the list starts filtered to FilerID -1 until a controller is chosen.
        DVaggrs = New DataView(FilerDS.Aggregate)
        ComboBox_Aggregate.DataSource = DVaggrs
        ComboBox_Aggregate.DisplayMember = "Name"
        ComboBox_Aggregate.ValueMember = "AggregateID"
        DVaggrs.RowFilter = "FilerID = -1"
        ComboBox_Aggregate.SelectedIndex = -1

        DataGridView_Volume.DataSource = FilerDS.FlexVol

        ' Every column is hidden first and then exactly four are shown in a fixed order; Name
        ' stays editable in the grid, while the three exp columns are read-only.
        For Each col As DataGridViewColumn In DataGridView_Volume.Columns
            col.Visible = False
        Next

        With DataGridView_Volume.Columns("Name")
            .Visible = True
            .HeaderText = "Volume Name"
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .DisplayIndex = 0
        End With

        With DataGridView_Volume.Columns("expController")
            .Visible = True
            .HeaderText = "Controller"
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .DisplayIndex = 1
            .ReadOnly = True
        End With

        With DataGridView_Volume.Columns("expAggregate")
            .Visible = True
            .HeaderText = "Aggregate"
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .DisplayIndex = 2
            .ReadOnly = True
        End With

        With DataGridView_Volume.Columns("expSize")
            .Visible = True
            .HeaderText = "Size"
            ' Size fits its contents, and the other three visible columns share the remaining
            ' width.
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .DisplayIndex = 3
            .ReadOnly = True
        End With

        ' References cached for use by other members of the class.
        myLUNtable = FilerDS.LUN
        myFlexvolTable = FilerDS.FlexVol
        myFilerTable = FilerDS.Filer
    End Sub

    ''' <summary>
    ''' Copies every control into a FlexVol row. With id &gt;= 0 it edits the row with that key
    ''' between BeginEdit and EndEdit; with the default -1 it builds a new row and adds it to the
    ''' table. It returns 1 when the row is saved and 0 when saving fails.
    ''' </summary>
    Private Function MakeDataRows(Optional ByVal id As Integer = -1) As UInteger
        Dim row As FilerDataSet.FlexVolRow
        Dim setRoot As Boolean = False
        Dim oldSizeMB As Long

        If id >= 0 Then
            row = FilerDS.FlexVol.FindByFlexVolID(id)
            ' The old size is kept in MB, so that after the edit only a real change in capacity
            ' counts. A change of unit that gives the same MB value is not treated as a change.
            oldSizeMB = CLng(WAFL.ConvertSize(row.Size, row.Unit, "MB"))
            row.BeginEdit()
        Else
            row = FilerDS.FlexVol.NewFlexVolRow()
        End If

        Try
            row.Name = TextBox_VolName.Text
            row.FilerID = helper.GetFilerIDbyHostname(Controller)
            row.AggregateID = CInt(helper.GetAggregateIDByName(Controller, Aggregate))
            row.AutoSize = CheckBox_AutoSize.Checked
            row.NightlySnapshots = Convert.ToUInt16(NumericUpDown_SnapshotNightly.Value)
            row.HourlySnapshots = Convert.ToUInt16(NumericUpDown_SnapshotHourly.Value)
            row.WeeklySnapshots = Convert.ToUInt16(NumericUpDown_SnapshotWeekly.Value)
            row.HourlySchedule = TextBox_SnapshotHourlySchedule.Text
            row.Size = Convert.ToInt64(NumericUpDown_VolumeSize.Value)
            row.Unit = ASPEN_Util.GetBase10UnitLabel(ComboBox_VolumeUnit.SelectedItem.ToString())
            ' The spinner holds a percentage and the row stores a fraction, so 20 is stored as
            ' 0.2.
            row.SnapReserve = Convert.ToDouble(NumericUpDown_SnapReserve.Value / 100)
            ' Usable space is in the row's own unit; a Size of 500 with a reserve of 0.2 gives 500
            ' × 0.8 = 400.
            row.UsableSpace = CULng(row.Size * (1 - row.SnapReserve))
            row.SecurityStyle = SecurityStyle
            row.FractionalReserve = Convert.ToDouble(NumericUpDown_FractionalReserve.Value)
            row.VolumeAutoGrow = CheckBox_AutoGrow.Checked
            ' The autogrow max and increment are stored as strings, and Populate reads them back
            ' with CDec.
            row.VolumeAutoGrowMax = CStr(NumericUpDown_AutoGrowMax.Value)
            ' The row stores the label returned by GetBase10UnitLabel, and Populate maps it back
            ' for the combo with GetBase2UnitLabel.
            row.VolumeAutoGrowMaxUnit = ASPEN_Util.GetBase10UnitLabel(ComboBox_AutoGrowMaxUnit.SelectedItem.ToString())
            row.VolumeAutoGrowIncrement = CStr(NumericUpDown_AutoGrowIncrement.Value)
            row.VolumeAutoGrowIncrementUnit = ASPEN_Util.GetBase10UnitLabel(ComboBox_AutoGrowIncrementUnit.SelectedItem.ToString())
            row.SnapshotAutoDelete = CheckBox_AutoDelete.Checked

            ' A new row always gets vFiler0 of the chosen controller; an existing row keeps its
            ' vFiler unless that value is null or negative.
            If id < 0 Then
                row.vFilerID = CInt(helper.GetVfiler0ID(row.FilerID))
            ElseIf row.IsvFilerIDNull() OrElse row.vFilerID < 0 Then
                row.vFilerID = CInt(helper.GetVfiler0ID(row.FilerID))
            End If

            ' The schedule is written only when SIS is on, so turning SIS off leaves any earlier
            ' schedule in the row.
            row.SIS = SIS
            If SIS Then
                row.SIS_Schedule = SIS_Schedule
            End If

            ' With no try-first item selected, an empty string is stored rather than null.
            If ComboBox_TryFirst.SelectedItem IsNot Nothing Then
                row.TryFirst = ComboBox_TryFirst.SelectedItem.ToString()
            Else
                row.TryFirst = ""
            End If

            row.Trigger = ASPEN_Util.GetComboBoxValue(ComboBox_Trigger, Nothing)
            row.Commitment = ASPEN_Util.GetComboBoxValue(ComboBox_Commitment, Nothing)
            row.DeleteOrder = ASPEN_Util.GetComboBoxValue(ComboBox_DeleteOrder, Nothing)
            row.TargetFreeSpace = Convert.ToInt16(NumericUpDown_TargetFreeSpace.Value)
            row.NoATimeUpdate = CheckBox_NoATimeUpdate.Checked
            row.DeferDelete = ASPEN_Util.GetComboBoxValue(ComboBox_DeferDelete, Nothing)
            row.Prefix = TextBox_Prefix.Text
            row.DestroyList = ASPEN_Util.GetComboBoxValue(ComboBox_DestroyList, Nothing)
            row.NoSnap = CheckBox_NoSnap.Checked
            row.NoSnapDir = CheckBox_NoSnapDir.Checked
            row.CreateUcode = CheckBox_CreateUCode.Checked
            row.ConvertUcode = CheckBox_ConvertUCode.Checked
            row.NVFail = CheckBox_NVFail.Checked

            ' The preset comes from the first checked button in this order; if none is checked,
            ' VolumePreset keeps the value it already had.
            If RadioButton_Manual.Checked Then
                row.VolumePreset = "Manual"
            ElseIf RadioButton_NAS.Checked Then
                row.VolumePreset = "NAS"
            ElseIf RadioButton_root.Checked Then
                ' setRoot is set only when the volume is becoming root now (the flag was null or
                ' false); the switch itself happens after the row is saved, through
                ' NASAW_Utils.setRootVolume.
                If row.IsRootVolumeNull() OrElse Not row.RootVolume Then
                    setRoot = True
                End If
                row.VolumePreset = "root"
            ElseIf RadioButton_SANAutoBoth.Checked Then
                row.VolumePreset = "SANAutoBoth"
            ElseIf RadioButton_SANAutoDelete.Checked Then
                row.VolumePreset = "SANAutoDelete"
            ElseIf RadioButton_SANFull.Checked Then
                row.VolumePreset = "SANFull"
            ElseIf RadioButton_SnapVaultDest.Checked Then
                row.VolumePreset = "SnapVaultDest"
            End If

            ' Any preset other than root clears the row's root flag; if the row was the root
            ' volume, it also clears RootAggr on its aggregate, in a separate edit of the aggregate row.
            If row.VolumePreset <> "root" Then
                Dim wasRoot As Boolean = Not row.IsRootVolumeNull() AndAlso row.RootVolume
                row.RootVolume = False
                If wasRoot AndAlso row.AggregateRow.RootAggr Then
                    Dim aggrRow As FilerDataSet.AggregateRow = row.AggregateRow
                    aggrRow.BeginEdit()
                    aggrRow.RootAggr = False
                    aggrRow.EndEdit()
                End If
            End If

            ' If neither guarantee button is checked, Guarantee keeps its earlier value.
            If RB_Guarantee_volume.Checked Then
                row.Guarantee = "volume"
            ElseIf RB_Guarantee_none.Checked Then
                row.Guarantee = "none"
            End If

            ' A new row is added, and the name box is emptied so the form is ready for the next
            ' volume; CurrentRecordID stays -1.
            If id < 0 Then
                FilerDS.FlexVol.AddFlexVolRow(row)
                TextBox_VolName.Text = ""
                ASPEN_Util.UpdateSaveButton(Button_Save, ASPEN_Util.SaveMode.AddDisabled, "")
            Else
                ' EndEdit commits the edit before RecalcVolumeSizes and the mirror check read the
                ' row.
                row.EndEdit()
                helper.RecalcVolumeSizes(row)

                ' When the MB size changed and the volume is a SnapMirror source, each destination
                ' whose MB size differs takes the source's Size and Unit. For example, after a
                ' source grows from 500 GB to 600 GB, a 500 GB destination becomes 600 GB, while a
                ' destination already at 600 GB is left alone.
                If oldSizeMB <> WAFL.ConvertSize(row.Size, row.Unit, "MB") AndAlso row.GetSnapMirrorRowsByFK_FlexVol_SnapMirror().Length > 0 Then
                    For Each mirrorRow As FilerDataSet.SnapMirrorRow In row.GetSnapMirrorRowsByFK_FlexVol_SnapMirror()
                        Dim destVol As FilerDataSet.FlexVolRow = mirrorRow.FlexVolRowByFK_FlexVol_SnapMirror1
                        If destVol IsNot Nothing AndAlso WAFL.ConvertSize(destVol.Size, destVol.Unit, "MB") <> WAFL.ConvertSize(row.Size, row.Unit, "MB") Then
                            destVol.BeginEdit()
                            destVol.Size = row.Size
                            destVol.Unit = row.Unit
                            destVol.EndEdit()
                            ' AcceptChanges marks the destination's new size as accepted in the
                            ' dataset, so that row no longer shows as modified.
                            destVol.AcceptChanges()
                        End If
                    Next
                End If

                ' After an update the form keeps pointing at the same record.
                CurrentRecordID = id
                ASPEN_Util.UpdateSaveButton(Button_Save, ASPEN_Util.SaveMode.UpdateDisabled, "")
            End If

            If setRoot Then
                NASAW_Utils.setRootVolume(row)
            End If
            Return 1UI

        Catch ex As ConstraintException
            ' Constraint violations go to the shared handler; any other exception only shows a
            ' message box. Neither is rethrown; a pending edit is cancelled and 0 is returned.
            If id >= 0 Then row.CancelEdit()
            ASPEN_Util.HandleEx(ex)
        Catch ex As Exception
            If id >= 0 Then row.CancelEdit()
            MessageBox.Show("Unable to save the Volume, Save the project, Close and reopen. If the problem persists, please contact Synergy support team")
        End Try

    End Function

    ''' <summary>
    ''' Loads a FlexVol row into the controls and leaves the save button disabled until the user
    ''' changes something. Optional fields are read only when they are not null.
    ''' </summary>
    Public Sub Populate(ByVal row As FilerDataSet.FlexVolRow)
        ' The size is zeroed first and set only after the unit combo, whose change handler resets
        ' the spinner's maximum for that unit.
        VolumeSize = 0
        VolumeName = row.Name

        Dim editable As Boolean = True
        ' Rows marked ExistingObject are shown read-only by disabling GroupBox2 at the end.
        If row.ExistingObject Then
            editable = False
        End If

        ' The Controller and Aggregate properties hold names, so the row's IDs are resolved to the
        ' hostname and the aggregate name here.
        Controller = FilerDS.Filer.FindByFilerID(row.FilerID).Hostname
        Aggregate = FilerDS.Aggregate.FindByAggregateID(row.AggregateID).Name

        ' An unrecognised preset leaves the radio buttons as they were.
        Select Case row.VolumePreset
            Case "NAS"
                RadioButton_NAS.Checked = True
            Case "Manual"
                RadioButton_Manual.Checked = True
            Case "root"
                RadioButton_root.Checked = True
            Case "SANAutoBoth"
                RadioButton_SANAutoBoth.Checked = True
            Case "SANAutoDelete"
                RadioButton_SANAutoDelete.Checked = True
            Case "SANFull"
                RadioButton_SANFull.Checked = True
            Case "SnapVaultDest"
                RadioButton_SnapVaultDest.Checked = True
        End Select

        CheckBox_AutoSize.Checked = row.AutoSize
        ASPEN_Util.SetComboBoxValue(ComboBox_VolumeUnit, ASPEN_Util.GetBase2UnitLabel(row.Unit))
        VolumeSize = row.Size
        ' The stored fraction is shown as a percentage, so 0.2 appears as 20.
        SnapReserve = row.SnapReserve * 100

        NumericUpDown_SnapshotNightly.Value = row.NightlySnapshots
        NumericUpDown_SnapshotHourly.Value = row.HourlySnapshots
        NumericUpDown_SnapshotWeekly.Value = row.WeeklySnapshots
        TextBox_SnapshotHourlySchedule.Text = row.HourlySchedule
        NumericUpDown_SnapReserve.Value = row.SnapReserve * 100
        NumericUpDown_FractionalReserve.Value = row.FractionalReserve

        CheckBox_AutoGrow.Checked = row.VolumeAutoGrow
        NumericUpDown_AutoGrowMax.Value = CDec(row.VolumeAutoGrowMax)
        ASPEN_Util.SetComboBoxValue(ComboBox_AutoGrowMaxUnit, ASPEN_Util.GetBase2UnitLabel(row.VolumeAutoGrowMaxUnit))
        NumericUpDown_AutoGrowIncrement.Value = CDec(row.VolumeAutoGrowIncrement)
        ASPEN_Util.SetComboBoxValue(ComboBox_AutoGrowIncrementUnit, ASPEN_Util.GetBase2UnitLabel(row.VolumeAutoGrowIncrementUnit))

        CheckBox_AutoDelete.Checked = row.SnapshotAutoDelete
        SecurityStyle = row.SecurityStyle

        ASPEN_Util.SetComboBoxValue(ComboBox_Trigger, row.Trigger)
        ASPEN_Util.SetComboBoxValue(ComboBox_DeleteOrder, row.DeleteOrder)
        ASPEN_Util.SetComboBoxValue(ComboBox_Commitment, row.Commitment)

        ' When target free space, no-atime, prefix, SIS or the SIS schedule is null, the control
        ' keeps the value from the previously loaded volume.
        If Not row.IsTargetFreeSpaceNull() Then
            NumericUpDown_TargetFreeSpace.Value = row.TargetFreeSpace
        End If
        If Not row.IsNoATimeUpdateNull() Then
            CheckBox_NoATimeUpdate.Checked = row.NoATimeUpdate
        End If

        ASPEN_Util.SetComboBoxValue(ComboBox_DeferDelete, row.DeferDelete)
        If Not row.IsPrefixNull() Then
            TextBox_Prefix.Text = row.Prefix
        End If
        ASPEN_Util.SetComboBoxValue(ComboBox_DestroyList, row.DestroyList)

        ' These five flags are reset first, so a null field shows as unchecked rather than as the
        ' previous volume's value.
        CheckBox_NoSnap.Checked = False
        CheckBox_NoSnapDir.Checked = False
        CheckBox_CreateUCode.Checked = False
        CheckBox_ConvertUCode.Checked = False
        CheckBox_NVFail.Checked = False

        If Not row.IsNoSnapNull() Then
            CheckBox_NoSnap.Checked = row.NoSnap
        End If
        If Not row.IsNoSnapDirNull() Then
            CheckBox_NoSnapDir.Checked = row.NoSnapDir
        End If
        If Not row.IsCreateUcodeNull() Then
            CheckBox_CreateUCode.Checked = row.CreateUcode
        End If
        If Not row.IsConvertUcodeNull() Then
            CheckBox_ConvertUCode.Checked = row.ConvertUcode
        End If
        If Not row.IsNVFailNull() Then
            CheckBox_NVFail.Checked = row.NVFail
        End If
        If Not row.IsSISNull() Then
            CheckBox_SIS.Checked = row.SIS
        End If
        If Not row.IsSIS_ScheduleNull() Then
            SIS_Schedule = row.SIS_Schedule
        End If

        ' A null guarantee or "volume" selects the volume guarantee; any other value leaves both
        ' buttons unchanged.
        If row.IsGuaranteeNull() Then
            RB_Guarantee_volume.Checked = True
        ElseIf row.Guarantee = "volume" Then
            RB_Guarantee_volume.Checked = True
        ElseIf row.Guarantee = "none" Then
            RB_Guarantee_none.Checked = True
        End If
        RB_Guarantee_NoneChanged()

        ' UpdateMe(True) recalculates the size and status. The next line then overrides whatever
        ' save mode UpdateMe chose, so a freshly loaded volume cannot be saved until a later
        ' change calls UpdateMe again.
        SaveButtonMode = ASPEN_Util.SaveMode.UpdateDisabled
        UpdateMe(True)
        ASPEN_Util.UpdateSaveButton(Button_Save, ASPEN_Util.SaveMode.UpdateDisabled, "")
        GroupBox2.Enabled = editable
    End Sub

    ''' <summary>
    ''' Shows whether a record is being edited or added, and copies the text to the tooltip. If the
    ''' record or its controller row cannot be found, the label keeps its earlier text.
    ''' </summary>
    Public Sub SetStatus()
        If CurrentRecordID >= 0 Then
            Dim vol As FilerDataSet.FlexVolRow = FilerDS.FlexVol.FindByFlexVolID(CInt(CurrentRecordID))
            If vol IsNot Nothing AndAlso vol.FilerRow IsNot Nothing Then
                Label_Status.Text = "Status: Editing " & vol.Name & " on " & vol.FilerRow.Hostname & "  (Click Clear to start new flexvol)"
            End If
        Else
            Label_Status.Text = "Status: Adding new flexvol"
        End If
        ToolTip1.SetToolTip(Label_Status, Label_Status.Text)
    End Sub

    ''' <summary>
    ''' Works out the save button mode from the name, the aggregate and the duplicate check, and
    ''' applies it. It does nothing until helper is available.
    ''' </summary>
    Public Sub UpdateMe(Optional ByVal DoSizeUpdate As Boolean = False)
        If helper Is Nothing Then Exit Sub

        ' With a blank name or aggregate, saving is disabled in the current mode, and both the
        ' size update and the status refresh are skipped.
        If VolumeName = "" Or Aggregate = "" Then
            SaveButtonMode = If(CurrentRecordID > -1, ASPEN_Util.SaveMode.UpdateDisabled, ASPEN_Util.SaveMode.AddDisabled)
        Else
            If CurrentRecordID >= 0 Then
                SaveButtonMode = ASPEN_Util.SaveMode.Update
            Else
                SaveButtonMode = ASPEN_Util.SaveMode.Add
            End If

            ' CurrentRecordID is passed along with the controller and name. A name that clashes on
            ' the same controller sets an error on the name box and disables saving.
            If helper.CheckForExistingFilerVolumeCombo(Controller, VolumeName, CurrentRecordID) Then
                ErrorProvider1.SetError(TextBox_VolName, "Duplicate Volume Name")
                If CurrentRecordID >= 0 Then
                    SaveButtonMode = ASPEN_Util.SaveMode.UpdateDisabled
                Else
                    SaveButtonMode = ASPEN_Util.SaveMode.AddDisabled
                End If
            Else
                ErrorProvider1.SetError(TextBox_VolName, "")
            End If

            ' Only callers that pass True recalculate the size: Populate, the unit change handler
            ' and the autosize toggle.
            If DoSizeUpdate Then
                UpdateVolumeSize()
            End If

            SetStatus()
        End If

        ASPEN_Util.UpdateSaveButton(Button_Save, SaveButtonMode, "")
    End Sub

    ''' <summary>
    ''' Returns the form to add mode. Manual and then NAS are checked, so NAS ends up selected, and
    ''' each change runs its handler. Cleared is raised before the status text is refreshed.
    ''' </summary>
    Public Sub clearform()
        CurrentRecordID = -1
        Aggregate = ""
        Controller = ""
        VolumeSize = 0
        RadioButton_Manual.Checked = True
        SecurityStyle = ""
        CheckBox_AutoGrow.Checked = False
        CheckBox_AutoSize.Checked = False
        CheckBox_AutoDelete.Checked = True
        CheckBox_SIS.Checked = False
        VolumeName = ""
        Me.AutoSize = True
        ' The radio changes below call UpdateMe, which finds a blank name and keeps the add mode
        ' disabled.
        SaveButtonMode = ASPEN_Util.SaveMode.AddDisabled
        RadioButton_NAS.Checked = True
        FractionalReserve = 0
        ComboBox_DeferDelete.SelectedIndex = -1
        ComboBox_Commitment.SelectedIndex = -1
        ComboBox_Trigger.SelectedIndex = -1
        ComboBox_DeleteOrder.SelectedIndex = -1
        TextBox_Prefix.Text = ""
        ComboBox_DestroyList.SelectedIndex = -1
        ASPEN_Util.UpdateSaveButton(Button_Save, SaveButtonMode, "")

        RaiseEvent Cleared(Me, EventArgs.Empty)

        SetStatus()
    End Sub
#End Region

#Region "Events"

    ''' <summary>
    ''' Limits the size spinner to the aggregate's maximum expressed in the chosen unit. For MiB the
    ''' MB figure is used directly; GiB and TiB use WAFL.ConvertSize.
    ''' </summary>
    Private Sub ComboBox_VolumeUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_VolumeUnit.SelectedIndexChanged
        ErrorProvider1.SetError(NumericUpDown_VolumeSize, "")
        Try
            ' Only Nothing names stop the update here; empty strings carry on to the lookups.
            If Me.Controller Is Nothing OrElse Me.Aggregate Is Nothing Then Exit Sub

            Dim aggrMaxMB As Long
            Dim filer As FilerDataSet.FilerRow = helper.GetFilerRowbyHostname(Me.Controller)
            Dim aggr As FilerDataSet.AggregateRow = helper.GetAggregateRowByAggrID(helper.GetAggregateIDByName(Me.Controller, Me.Aggregate))
            ' If the controller or aggregate row is not found, a fixed MB maximum is used instead
            ' of the one WAFL computes for model, ONTAP version and aggregate type.
            If (filer IsNot Nothing AndAlso aggr IsNot Nothing) Then
                aggrMaxMB = WAFL.getMaxAggrMBSize(filer.ONTAPVersion, filer.Model, CType(aggr.AggrType, CalreRix.SDS_Globals.AggregateType))
            Else
                aggrMaxMB = 16777216
            End If

            Select Case ComboBox_VolumeUnit.SelectedItem.ToString

                Case "GiB"
                    Dim sizeInGB As Long = WAFL.ConvertSize(aggrMaxMB, "MB", "GB")
                    NumericUpDown_VolumeSize.Maximum = sizeInGB
                Case "MiB"
                    NumericUpDown_VolumeSize.Maximum = aggrMaxMB
                Case "TiB"
                    Dim sizeInTB As Long = WAFL.ConvertSize(aggrMaxMB, "MB", "TB")
                    NumericUpDown_VolumeSize.Maximum = sizeInTB
            End Select

            UpdateMe(True)

        Catch ex As System.ArgumentOutOfRangeException
            ' An ArgumentOutOfRangeException anywhere in the try, including the size update, is
            ' shown as an oversize error on the size spinner.
            ErrorProvider1.SetError(NumericUpDown_VolumeSize, "Volume size is bigger than maximum size")
        End Try

        ' Runs after normal completion or after the caught exception; the early Exit Sub skips it.
        UpdateMe(False)

    End Sub

    ''' <summary>
    ''' Each preset change recalculates the sizing options before refreshing the save state.
    ''' </summary>
    Private Sub RadioButton_NAS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_NAS.CheckedChanged
        UpdateSizingOptions()
        UpdateMe(False)
    End Sub

    Private Sub NumericUpDown_VolumeSize_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_VolumeSize.ValueChanged
        ErrorProvider1.SetError(NumericUpDown_VolumeSize, "")
        UpdateVolumeSize()
        UpdateMe(False)
    End Sub

    Private Sub NumericUpDown_SnapReserve_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_SnapReserve.ValueChanged
        UpdateVolumeSize()
        UpdateMe(False)
    End Sub

    Private Sub ComboBox_Filer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Filer.SelectedIndexChanged
        ' SelectedValue is Nothing while nothing is selected, and the filter is left unchanged in
        ' that case.
        If ComboBox_Filer.SelectedValue Is Nothing Then Exit Sub
        If DVaggrs Is Nothing Then Exit Sub

        ' The aggregate selection is cleared before the filter changes, so no aggregate from the
        ' previous controller stays selected.
        ComboBox_Aggregate.SelectedIndex = -1

        ' Use the SelectedValue of the combobox as the filerID
        DVaggrs.RowFilter = "FilerID = " & ComboBox_Filer.SelectedValue

        UpdateMe(False)

    End Sub

    Private Sub RadioButton_root_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_root.CheckedChanged
        UpdateSizingOptions()
        UpdateMe(False)
    End Sub

    Private Sub RadioButton_Manual_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_Manual.CheckedChanged
        UpdateSizingOptions()
        UpdateMe(False)
    End Sub

    Private Sub RadioButton_SnapVaultDest_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton_SnapVaultDest.CheckedChanged
        UpdateSizingOptions()
        UpdateMe(False)
    End Sub

    Private Sub RadioButton_SANAutoBoth_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton_SANAutoBoth.CheckedChanged
        UpdateSizingOptions()
        UpdateMe(False)
    End Sub

    ''' <summary>
    ''' This handler and the SANFull one refresh only the sizing options; the save state is updated
    ''' by the next handler that calls UpdateMe.
    ''' </summary>
    Private Sub RadioButton_SANAutoDelete_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton_SANAutoDelete.CheckedChanged
        UpdateSizingOptions()
    End Sub

    Private Sub RadioButton_SANFull_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton_SANFull.CheckedChanged
        UpdateSizingOptions()
    End Sub

    ''' <summary>
    ''' A blank name exits without a message. An invalid name shows Retry/Cancel and exits either
    ''' way, but Retry also focuses and selects the name. A valid name is saved, Updated is raised
    ''' and the status is refreshed.
    ''' </summary>
    Private Sub Button_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Save.Click
        ' Test for blank name
        If TextBox_VolName.Text = "" Then
            Exit Sub
        End If

        If Not Me.IsValidName(TextBox_VolName.Text) Then
            Dim result As Integer = MsgBox("Invalid volume name", MsgBoxStyle.RetryCancel + MsgBoxStyle.Exclamation, "Invalid name")

            If result = MsgBoxResult.Retry Then
                TextBox_VolName.Focus()
                TextBox_VolName.SelectAll()
                Exit Sub
            End If
            Exit Sub
        End If

        ' Updated is raised only when MakeDataRows saved the row.
        If MakeDataRows(CurrentRecordID) = 0 Then Exit Sub

        RaiseEvent Updated(Me, Nothing)

        SetStatus()

    End Sub

    Private Sub TextBox_VolName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_VolName.TextChanged
        UpdateMe(False)
    End Sub

    ''' <summary>
    ''' Both feature boxes share CheckTryFirstAndAutoGrow, because try-first depends on the two of
    ''' them together.
    ''' </summary>
    Private Sub CheckBox_AutoDelete_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_AutoDelete.CheckedChanged
        CheckTryFirstAndAutoGrow()
        UpdateMe(False)
    End Sub

    Private Sub CheckBox_AutoGrow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_AutoGrow.CheckedChanged
        CheckTryFirstAndAutoGrow()
        UpdateMe(False)
    End Sub

    Private Sub Button_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Clear.Click
        clearform()
    End Sub



    ''' <summary>
    ''' Toggling autosize is one of the changes that recalculates the volume size.
    ''' </summary>
    Private Sub CheckBox_AutoSize_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_AutoSize.CheckedChanged
        UpdateMe(True)
    End Sub

    Private Sub ComboBox_Aggregate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Aggregate.SelectedIndexChanged
        UpdateMe(False)
    End Sub

    Private Sub ComboBox_SecurityStyle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_SecurityStyle.SelectedIndexChanged
        UpdateMe(False)
    End Sub

    Private Sub NumericUpDown_SnapshotWeekly_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_SnapshotWeekly.ValueChanged
        UpdateMe(False)
    End Sub

#End Region

End Class
