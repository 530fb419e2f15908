Imports CalreRix
Partial Public Class UserControl_Flexvols
    Inherits SDSBaseUserControl

    'Variables to help keep track of currently selected point of Syn_SysClassSelector

#Region "Property Changed Handlers"
    ''' <summary>
    ''' Snapshot, autogrow, auto-delete and volume-option editors all forward their change to
    ''' UpdateMe(False); only the fractional reserve editor passes True.
    ''' </summary>
    Private Sub NumericUpDown_SnapshotNightly_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_SnapshotNightly.ValueChanged
        UpdateMe(False)
    End Sub

    Private Sub NumericUpDown_SnapshotHourly_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_SnapshotHourly.ValueChanged
        UpdateMe(False)
    End Sub

    ''' <summary>
    ''' The tooltip is assigned on every hover instead of once at load, so the text is attached the
    ''' first time the pointer rests on the box.
    ''' </summary>
    Private Sub TextBox_SnapshotHourlySchedule_MouseHover(sender As Object, e As System.EventArgs) Handles TextBox_SnapshotHourlySchedule.MouseHover
        ToolTip1.SetToolTip(TextBox_SnapshotHourlySchedule, "n,n,... specifies the hours at which to create the hourly Snapshot copies.")
    End Sub

    Private Sub TextBox_SnapshotHourlySchedule_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_SnapshotHourlySchedule.TextChanged
        UpdateMe(False)
    End Sub

    Private Sub NumericUpDown_AutoGrowIncrement_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_AutoGrowIncrement.ValueChanged
        UpdateMe(False)
    End Sub

    Private Sub ComboBox_AutoGrowIncrementUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_AutoGrowIncrementUnit.SelectedIndexChanged
        UpdateMe(False)
    End Sub

    Private Sub NumericUpDown_AutoGrowMax_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_AutoGrowMax.ValueChanged
        UpdateMe(False)
    End Sub

    Private Sub ComboBox_AutoGrowMaxUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_AutoGrowMaxUnit.SelectedIndexChanged
        UpdateMe(False)
    End Sub

    Private Sub ComboBox_TryFirst_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_TryFirst.SelectedIndexChanged
        UpdateMe(False)
    End Sub

    ''' <summary>
    ''' This is the one editor that calls UpdateMe with True. Its Value is also set in code by
    ''' RB_Guarantee_NoneChanged, so it can run without any user input.
    ''' </summary>
    Private Sub NumericUpDown_FractionalReserve_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_FractionalReserve.ValueChanged
        UpdateMe(True)
    End Sub

    ''' <summary>
    ''' The schedule label and text box are usable only while SIS is checked. Any text already in
    ''' the box is left as it is when SIS is unchecked.
    ''' </summary>
    Private Sub CheckBox_SIS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_SIS.CheckedChanged
        Dim Enable As Boolean = CheckBox_SIS.Checked
        Label_SIS_Schedule.Enabled = Enable
        TextBox_SIS_Schedule.Enabled = Enable
        UpdateMe(False)
    End Sub

    Private Sub TextBox_SIS_Schedule_MouseHover(sender As Object, e As System.EventArgs) Handles TextBox_SIS_Schedule.MouseHover
        ToolTip1.SetToolTip(TextBox_SIS_Schedule, "Syntax: [day_list][@hour_list]" + Environment.NewLine + "    or [hour_list][@day_list]" + Environment.NewLine + "    or _" + Environment.NewLine + "    or auto")
    End Sub

    Private Sub TextBox_SIS_Schedule_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_SIS_Schedule.TextChanged
        UpdateMe(False)
    End Sub

    ''' <summary>
    ''' This handler is wired to CellContentDoubleClick. It loads a volume into the editors,
    ''' choosing the row from the first selected row, then from the row of the first selected cell,
    ''' and otherwise doing nothing.
    ''' </summary>
    Private Sub DataGridView_Volume_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView_Volume.CellContentDoubleClick
        Dim thisRow As DataGridViewRow
        If DataGridView_Volume.SelectedRows.Count > 0 Then
            thisRow = DataGridView_Volume.SelectedRows(0)
        ElseIf DataGridView_Volume.SelectedCells.Count > 0 Then
            thisRow = DataGridView_Volume.Rows(DataGridView_Volume.SelectedCells(0).RowIndex())
        Else
            Exit Sub
        End If

        Dim FlexVolID As Long = CLng(thisRow.Cells("FlexvolID").Value)
        ' If the grid's FlexvolID has no matching FlexVol row, CurrentRecordID and the editors
        ' keep the volume they already showed.
        Dim tflexvolrow As FilerDataSet.FlexVolRow = FilerDS.FlexVol.FindByFlexVolID(FlexVolID)
        If tflexvolrow IsNot Nothing Then
            CurrentRecordID = FlexVolID
            Populate(tflexvolrow)
        End If
    End Sub

    ''' <summary>
    ''' This clears the duplicate-name error that CellValidating sets on the row, so the message
    ''' does not remain once the edit ends.
    ''' </summary>
    Private Sub DataGridView_Volume_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView_Volume.CellEndEdit
        DataGridView_Volume.Rows(e.RowIndex).ErrorText = String.Empty
    End Sub

    ''' <summary>
    ''' Only the Name column is checked, in this order: renaming an existing volume is refused and
    ''' rolled back, an empty name is rolled back silently, and a duplicate is flagged while the
    ''' cell stays in edit mode.
    ''' </summary>
    Private Sub DataGridView_Volume_CellValidating(sender As Object, e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView_Volume.CellValidating
        If DataGridView_Volume.Columns(e.ColumnIndex).Name = "Name" Then
            Dim ThisRowIndex As Long = e.RowIndex
            Dim FilerID As Long = CLng(DataGridView_Volume.Rows(ThisRowIndex).Cells("FilerID").Value)
            Dim FlexvolID As Long = CLng(DataGridView_Volume.Rows(ThisRowIndex).Cells("FlexvolID").Value)
            Dim tflexvolrow As FilerDataSet.FlexVolRow = FilerDS.FlexVol.FindByFlexVolID(FlexvolID)
            If tflexvolrow.ExistingObject AndAlso e.FormattedValue <> tflexvolrow.Name Then
                MsgBox("Existing Volume can not be renamed.")
                DataGridView_Volume.CancelEdit()
                e.Cancel = True
            ElseIf e.FormattedValue = "" Then
                DataGridView_Volume.CancelEdit()
                e.Cancel = True
            ElseIf FilerDS.FlexVol.Select("FilerID = " & FilerID & " AND FlexvolID <> " & FlexvolID & " AND Name ='" & Replace(CStr(e.FormattedValue), "'", "''") & "'").Length > 0 Then
                DataGridView_Volume.Rows(e.RowIndex).ErrorText = "Cannot have duplicate volume name on this controller."
                e.Cancel = True
            End If
            ' A cancelled edit must not reach VolumeName, otherwise the form would hold a name the
            ' grid rejected.
            If e.Cancel Then
                Exit Sub
            End If

            'CurrentRecordID may not reflect current selected row, so change dont care logic to note user clicked on a volume and then changed a volume property(volume name in this case).
            'This dont care logic works if user clicks a row and scrolls and changes a different row volume name.
            If CurrentRecordID = FlexvolID Then
                VolumeName = e.FormattedValue
            End If

        End If
    End Sub

    Private Sub TextBox_SizeGB_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        UpdateMe(False)
    End Sub

    Private Sub NumericUpDown_TargetFreeSpace_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_TargetFreeSpace.ValueChanged
        UpdateMe(False)
    End Sub

    Private Sub ComboBox_DeleteOrder_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_DeleteOrder.SelectedIndexChanged
        UpdateMe(False)
    End Sub

    Private Sub ComboBox_Trigger_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Trigger.SelectedIndexChanged
        UpdateMe(False)
    End Sub

    ''' <summary>
    ''' The "destroy" commitment is allowed only when the controller's ONTAPVersion passes the 7.3.1
    ''' check; only then are the destroy list and its label shown.
    ''' </summary>
    Private Sub ComboBox_Commitment_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Commitment.SelectedIndexChanged
        Dim thisoption As String = ASPEN_Util.GetComboBoxValue(ComboBox_Commitment, Nothing)
        If thisoption = "destroy" Then
            Dim tFA As FilerDataSet.FilerRow = helper.GetFilerRowbyHostname(Controller)
            Dim onTapVer As String = tFA.ONTAPVersion
            If ASPEN_Util.isValidONTAPVersion(onTapVer, "7.3.1", True) = False Then
                MessageBox.Show("Only 7.3.1 & higher ONTAP Version supports 'destroy' option", "Not Supported")
                ' Setting SelectedIndex to -1 raises SelectedIndexChanged again, so this handler
                ' runs a second time for the cleared selection. The Exit Sub keeps this first pass
                ' from calling UpdateMe with the refused value.
                ComboBox_Commitment.SelectedIndex = -1
                ComboBox_Commitment.Select()
                Exit Sub
            End If
            ComboBox_DestroyList.Visible = True
            Label_DestroyList.Visible = True
        Else
            ComboBox_DestroyList.Visible = False
            Label_DestroyList.Visible = False
            ' When the commitment is not "destroy", the destroy-list choice is cleared as well as
            ' hidden, so a stale selection is not carried along.
            ComboBox_DestroyList.SelectedIndex = -1
        End If
        UpdateMe(False)
    End Sub

    Private Sub CheckBox_NoATimeUpdate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_NoATimeUpdate.CheckedChanged
        UpdateMe(False)
    End Sub

    ''' <summary>
    ''' Nothing runs while the project is initializing. Otherwise the grid is repainted and
    ''' AcceptChanges is called, which marks every FlexVol row Unchanged and drops rows pending
    ''' deletion.
    ''' </summary>
    Private Sub myLUNtable_LUNRowChanged(ByVal sender As Object, ByVal e As FilerDataSet.LUNRowChangeEvent) Handles myLUNtable.LUNRowChanged, myLUNtable.LUNRowDeleted
        If IsProjInitializing Then
            Return
        End If
        DataGridView_Volume.Refresh()
        FilerDS.FlexVol.AcceptChanges()
    End Sub
    Private Sub NumericUpDown_SnapshotsToKeep_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown_SnapshotsToKeep.ValueChanged
        UpdateMe(False)
    End Sub
    ''' <summary>
    ''' CheckedChanged also fires when this button is unchecked, so fractional reserve is re-enabled
    ''' on either transition, whatever the controller version.
    ''' </summary>
    Private Sub RB_Guarantee_volume_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RB_Guarantee_volume.CheckedChanged
        NumericUpDown_FractionalReserve.Enabled = True
        UpdateMe(False)
    End Sub
    ''' <summary>
    ''' CheckedChanged fires both when "none" is selected and when it is cleared, so the version
    ''' gate in RB_Guarantee_NoneChanged runs on every guarantee change that involves it.
    ''' </summary>
    Private Sub RB_Guarantee_none_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RB_Guarantee_none.CheckedChanged
        RB_Guarantee_NoneChanged()
        UpdateMe(False)
    End Sub
    ''' <summary>
    ''' A change to any filer row re-runs the gate, so an ONTAPVersion edit can lock or unlock
    ''' fractional reserve for the current controller.
    ''' </summary>
    Private Sub myFilerTable_FilerRowChanged(ByVal sender As Object, ByVal e As FilerDataSet.FilerRowChangeEvent) Handles myFilerTable.FilerRowChanged
        RB_Guarantee_NoneChanged()
    End Sub

    ''' <summary>
    ''' The gate does not look at which guarantee is selected. From 7.3.3 the reserve is editable;
    ''' below that it is forced to 100 and disabled. Setting Value raises ValueChanged, which calls
    ''' UpdateMe(True) when the value actually changes.
    ''' </summary>
    Private Sub RB_Guarantee_NoneChanged()
        ' With no controller set there is no filer row to look up, so the editor's enabled state
        ' is left as it is.
        If Controller Is Nothing Then
            Exit Sub
        End If
        Dim cfiler As FilerDataSet.FilerRow = helper.GetFilerRowbyHostname(Controller)
        If ASPEN_Util.isValidONTAPVersion(cfiler.ONTAPVersion, "7.3.3", True) Then
            NumericUpDown_FractionalReserve.Enabled = True
        Else
            NumericUpDown_FractionalReserve.Value = 100
            NumericUpDown_FractionalReserve.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' If the volume being deleted is the one shown in the editors, the form is cleared so its
    ''' settings are not left on screen.
    ''' </summary>
    Private Sub myFlexvolTable_FlexVolRowDeleting(ByVal sender As Object, ByVal e As FilerDataSet.FlexVolRowChangeEvent) Handles myFlexvolTable.FlexVolRowDeleting
        If CurrentRecordID = e.Row.FlexVolID Then
            clearform()
        End If
    End Sub

    ''' <summary>
    ''' The first character must be a letter, an underscore or a parenthesis, and the rest only
    ''' letters, digits or underscores. For example, "vol_1" matches, "1vol" and "vol-1" do not, and
    ''' an empty string fails because one character is required.
    ''' </summary>
    Private Function IsValidName(ByVal strName As String) As Boolean
        Dim rgx As New System.Text.RegularExpressions.Regex("^[a-zA-Z(_)][0-9a-zA-Z_]*$")
        Return rgx.IsMatch(strName) 'Make sure that there is a match in the string
    End Function


#End Region


#Region "Volume Properties"
    Private Sub CheckBox_NoSnap_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox_NoSnap.CheckedChanged
        UpdateMe(False)
    End Sub
    Private Sub CheckBox_NoSnapDir_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox_NoSnapDir.CheckedChanged
        UpdateMe(False)
    End Sub
    Private Sub CheckBox_CreateUCode_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox_CreateUCode.CheckedChanged
        UpdateMe(False)
    End Sub
    Private Sub CheckBox_ConvertUCode_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox_ConvertUCode.CheckedChanged
        UpdateMe(False)
    End Sub
    Private Sub CheckBox_NVFail_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox_NVFail.CheckedChanged
        UpdateMe(False)
    End Sub
    ''' <summary>
    ''' The prefix box is shown only for the "prefix" option. Hiding it does not clear its text,
    ''' unlike the destroy list.
    ''' </summary>
    Private Sub ComboBox_DeferDelete_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox_DeferDelete.SelectedIndexChanged
        Dim thisvalue As String = ASPEN_Util.GetComboBoxValue(ComboBox_DeferDelete, Nothing)
        If thisvalue = "prefix" Then
            TextBox_Prefix.Visible = True
        Else
            TextBox_Prefix.Visible = False
        End If
        UpdateMe(False)
    End Sub
    Private Sub TextBox_Prefix_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox_Prefix.TextChanged
        UpdateMe(False)
    End Sub
    Private Sub ComboBox_DestroyList_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox_DestroyList.SelectedIndexChanged
        UpdateMe(False)
    End Sub
#End Region


    ''' <summary>
    ''' Both delegates have the standard sender and EventArgs signature, so ordinary
    ''' EventHandler-style methods can be attached to them.
    ''' </summary>
    Public Delegate Sub ClearedEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Delegate Sub UpdatedEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)


End Class
