Imports CalreRix

Public Class UserControl_VSeriesDisks
    Inherits SDSBaseUserControl
    ''' <summary>
    ''' Raised after a delete pass and after any grid cell edit, but not after adding a LUN.
    ''' </summary>
    Public Event Updated(ByVal sender As Object, ByVal e As System.EventArgs)

    ''' <summary>
    ''' Binds the controller list to a view over the project's storage systems, showing ClusterName
    ''' and using ClusterID as the value, then clears the selection so no controller's LUNs load
    ''' until one is chosen.
    ''' </summary>
    Public Overrides Sub SetProject(ByRef proj As SDSProject)
        MyBase.SetProject(proj)
        cboController.DataSource = New DataView(FilerDS.StorageSystem)
        cboController.DisplayMember = "ClusterName"
        cboController.ValueMember = "ClusterID"
        cboController.SelectedIndex = -1

        AddHandler project.InitializationComplete, AddressOf ProjectInitDone

    End Sub
    ''' <summary>
    ''' Runs once the project signals InitializationComplete, so the LUN limit lookup in
    ''' FillVSeriesLUNDrive sees the controllers' models and ONTAP versions.
    ''' </summary>
    Private Sub ProjectInitDone()
        'to update the Drive Model after the Drive's defined. 
        AddHandler cboController.SelectedIndexChanged, AddressOf FillVSeriesLUNDrive
        FillVSeriesLUNDrive()
    End Sub

    Private Sub ButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Add.Click
        Dim lunName As String
        Dim GBSize As Long

        ' Each check stops at the first missing choice and shows its message on that control; the
        ' new row is created only after both pass.
        If cboController.SelectedIndex = -1 Then
            ErrorProvider1.SetError(cboController, "A controller must be selected. ")
            Exit Sub
        End If
        If ComboBox_Vendor.SelectedIndex = -1 Then
            ErrorProvider1.SetError(ComboBox_Vendor, "A vendor must be selected. ")
            Exit Sub
        End If

        Dim lunrow As FilerDataSet.VSeriesLUNRow
        lunrow = FilerDS.VSeriesLUN.NewVSeriesLUNRow()
        lunrow.ClusterID = cboController.SelectedValue
        lunrow.Vendor = ComboBox_Vendor.Text

        '!!!!!!!!!!!!! This section is modified for Jira case ASPR4-3487
        '       LUN size always is a real binary size (powers of 2), DS on UI must represent binary size
        Select Case ComboBox_Unit.Text
            Case "MiB"
                ' A MiB entry below 1000 is rejected, for example 999 MiB. Unit text other than
                ' "GiB" or "MiB" matches neither case and goes straight on to the checksum.
                If NumericUpDown_Size.Value < 1000 Then
                    ErrorProvider1.SetError(NumericUpDown_Size, "LUN size must at least over 1GiB. ")
                    Exit Sub
                Else
                    lunrow.VSeriesLunSize_MB = Convert.ToInt64(NumericUpDown_Size.Value)
                End If
            Case "GiB"
                Select Case ComboBox_Vendor.Text
                    Case "IBM ESS"
                        lunrow.VSeriesLunSize_MB = Convert.ToInt64(NumericUpDown_Size.Value * 1000)

                    Case "IBM DS8x00 (1024^3)"
                        lunrow.VSeriesLunSize_MB = Convert.ToInt64(NumericUpDown_Size.Value * 1000)

                    Case Else
                        lunrow.VSeriesLunSize_MB = Convert.ToInt64(NumericUpDown_Size.Value * 1024)
                End Select
        End Select

        ' The checksum string "Block" or "Zoned" feeds both the LUN name and the ONTAP size
        ' calculation.
        If RB_BCS.Checked Then
            lunrow.CheckSumType = "Block"
        Else
            lunrow.CheckSumType = "Zoned"
        End If

        ' The stored size comes from this conversion of the entered value and unit into MB, which
        ' replaces any size set by the unit branches above.
        lunrow.VSeriesLunSize_MB = WAFL.ConvertSize(NumericUpDown_Size.Value, ASPEN_Util.GetBase10UnitLabel(ComboBox_Unit.Text), "MB")
        ' nudDrivesCount is limited by FillVSeriesLUNDrive to the platform's maximum LUN count.
        lunrow.DrivesCount = nudDrivesCount.Value

        ' GBSize is used only to build the LUN name.
        GBSize = WAFL.ConvertSize(NumericUpDown_Size.Value, ASPEN_Util.GetBase10UnitLabel(ComboBox_Unit.Text), "GB")

        lunName = createVSeriesLunName(lunrow.Vendor, GBSize, lunrow.CheckSumType)
        lunrow.VSeriesLunONTAPSize_MB = WAFL.getONTAPMB(lunrow.VSeriesLunSize_MB, lunrow.CheckSumType)

        ' make sure no lun with same name already exist
        Dim cnt As Integer
        ' The name check covers every row in the VSeriesLUN table, not just the selected
        ' controller's rows, so the same vendor, size and checksum cannot be added under a second
        ' controller.
        cnt = (From row In FilerDS.VSeriesLUN Where row.VSeriesLunName.Equals(lunName)).AsDataView.Count
        If cnt > 0 Then
            ErrorProvider1.SetError(NumericUpDown_Size, "A same size of Array LUN is already exist.")
            Exit Sub
        End If

        ' The name is set only after the duplicate check; on any early exit the new row is
        ' discarded without being added to the table.
        lunrow.VSeriesLunName = lunName

        FilerDS.VSeriesLUN.AddVSeriesLUNRow(lunrow)

        'grid is sorted so will show where it gets placed 

        'clear data
        ComboBox_Vendor.SelectedIndex = -1
        ' Vendor and size are reset, while unit, checksum and drive count are kept for the next
        ' entry; changing the size also clears the error icons through
        ' NumericUpDown_Size_ValueChanged.
        NumericUpDown_Size.Value = 1

        ' The grid is bound to an array of the controller's rows, so it must be rebound to show
        ' the new LUN.
        FillVSeriesLUNDrive()
    End Sub


    ''' <summary>
    ''' For example, "EMC", 100 and "Block" give "EMC_100GiB_Block"; the label is always "GiB"
    ''' whatever unit was entered.
    ''' </summary>
    Private Function createVSeriesLunName(ByVal vendor As String, ByVal GBSize As Long, ByVal checksum As String) As String
        Return vendor & "_" & GBSize & "GiB_" & checksum
    End Function


    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If DataGridView1.SelectedRows.Count > 0 Then
            Dim result As DialogResult = MessageBox.Show("Are you sure you want to delete LUN(s)", "Delete V-Series Array LUN", MessageBoxButtons.YesNo)
            If result = Windows.Forms.DialogResult.Yes Then
                For Each row As DataGridViewRow In DataGridView1.SelectedRows
                    If row.DataBoundItem IsNot Nothing Then

                        Dim lunrow As FilerDataSet.VSeriesLUNRow
                        lunrow = CType(row.DataBoundItem, FilerDataSet.VSeriesLUNRow)
                        If lunrow IsNot Nothing Then
                            Dim lunid As Long = lunrow.VSeriesLUNID

                            ' see if lunrow is in use
                            Dim myLun As FilerDataSet.VSeriesLUNRow = FilerDS.VSeriesLUN.FindByVSeriesLUNID(lunid)

                            ' A LUN counts as in use when any RAID group disk has its DiskSize
                            ' equal to the LUN name; such LUNs are kept and reported.
                            Dim cnt As Integer = (From r As FilerDataSet.RaidGroupDisksRow _
                                                In FilerDS.RaidGroupDisks Where r.DiskSize.Equals(myLun.VSeriesLunName)).Count
                            If cnt > 0 Then
                                MessageBox.Show(myLun.VSeriesLunName & " disks are assigned to aggregate. Please update/delete the aggregate first and then try to delete it again.", "Unable to delte - disks assigned to aggregate", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Else
                                CType(FilerDS.VSeriesLUN.FindByVSeriesLUNID(lunid), FilerDataSet.VSeriesLUNRow).Delete()
                            End If
                        End If
                    End If
                Next
                ' Commits the deletions so the rows leave the table rather than staying as deleted
                ' rows; Updated is raised even if every selected LUN was in use.
                FilerDS.VSeriesLUN.AcceptChanges()
                RaiseEvent Updated(sender, e)
            End If
        End If
        ' Rebinds the grid whether or not anything was deleted, because the bound row array does
        ' not drop deleted rows by itself.
        FillVSeriesLUNDrive()
    End Sub

    ''' <summary>
    ''' The DataSource is set after the selection is cleared, so the ComboBox can select its first
    ''' controller when the table has rows.
    ''' </summary>
    Private Sub UserControl_VSeriesDisks_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        With cboController
            .SelectedIndex = -1
            .DisplayMember = "ClusterName"
            .ValueMember = "ClusterID"
            .DataSource = FilerDS.StorageSystem
        End With
        FillVSeriesLUNDrive()
    End Sub

    Private Sub FillVSeriesLUNDrive()
        Dim bindRow As GaldaLor.Synergy.Data.DM.BoundPlatformOSRow

        ' With no controller selected, the grid binding, limit label, drive range and Add button
        ' keep their previous state.
        If cboController.SelectedIndex > -1 Then
            Dim c As FilerDataSet.StorageSystemRow = FilerDS.StorageSystem.FindByClusterID(cboController.SelectedValue)
            VSeriesLUNBindingSource.DataSource = c.GetVSeriesLUNRows
            bindRow = SynergyDataManager.getInstance.getPlatformOSBindingRow(c.Model, c.ONTAPVersion)

            lblMaxLunCount.Text = $"Max LUN drives: {bindRow.MaxLunCount}"
            ' Minimum is set before Maximum so the range stays valid; a limit of 0 gives a 0–0
            ' range and disables Add, and a limit of 24 gives 1–24.
            nudDrivesCount.Minimum = If(bindRow.MaxLunCount > 0, 1, 0)
            nudDrivesCount.Maximum = bindRow.MaxLunCount
            Button_Add.Enabled = If(bindRow.MaxLunCount > 0, True, False)
        End If
    End Sub

    Private Sub updateMe()
    End Sub

    Private Sub ComboBox_Vendor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Vendor.SelectedIndexChanged
        ErrorProvider1.Clear()
    End Sub

    Private Sub NumericUpDown_Size_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_Size.ValueChanged
        ErrorProvider1.Clear()
    End Sub
    Private Sub DataGridView1_CellValidating(ByVal sender As Object,
                                          ByVal e As DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        ' The column is found by its header text, so renaming the header turns this check off;
        ' cancelling keeps the cell in edit until the user enters a number or presses Esc.
        If DataGridView1.Columns.Item(e.ColumnIndex).HeaderText = "Size (MiB)" Then
            If IsNumeric(e.FormattedValue) = False Then
                MsgBox("Invalid Value, Press Esc to exit", MsgBoxStyle.OkOnly, "Invalid Value")
                e.Cancel = True
            End If
        End If
    End Sub
    Private Sub cboController_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboController.SelectedIndexChanged
        FillVSeriesLUNDrive()
    End Sub
    Private Sub DataGridView1_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        RaiseEvent Updated(sender, e)
    End Sub

End Class
