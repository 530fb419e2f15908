Imports CalreRix
Imports CalreRix.ASPEN_Util

''' <summary>
''' Panel that edits SnapVaultSnapSchedule rows in FilerDS. SetProject binds the combos and grid,
''' and ProjectInitDone wires the combo events. Populate loads a grid row into the form, and
''' MakeDataRows writes the form back, either as a new row or as an edit of the row whose key is in
''' CurrentRecordID.
''' </summary>
Public Class UserControl_SnapVaultSchedule
    Inherits GaldaLor.ASPEN.ASPEN_R4.SDSBaseUserControl
    ''' <summary>
    ''' Key of the row being edited, or -1 while the form holds a new unsaved schedule. Populate
    ''' sets it, save and clear reset it to -1, and UpdateMe reads it to choose between new and
    ''' overwrite modes.
    ''' </summary>
    Private CurrentRecordID As Long = -1
    ''' <summary>
    ''' Unfiltered view of every Filer row, feeding the controller combo.
    ''' </summary>
    Private controllerDV As DataView
    ''' <summary>
    ''' FlexVol view feeding the volume combo; its RowFilter is narrowed to the FilerID of the
    ''' chosen controller.
    ''' </summary>
    Private volumeDV As DataView
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' The controller handler has no Handles clause and is only attached in ProjectInitDone, so
    ''' resetting the selections to -1 here triggers no refiltering.
    ''' </summary>
    Public Overrides Sub SetProject(ByRef proj As CalreRix.SDSProject)
        MyBase.SetProject(proj)

        'create the dataview objects and set references
        controllerDV = New DataView(FilerDS.Filer)
        volumeDV = New DataView(FilerDS.FlexVol)

        'data bind the combo boxes
        ComboBoxAdv_SrcController.DataSource = controllerDV
        ComboBoxAdv_SrcController.DisplayMember = "Hostname"
        ComboBoxAdv_SrcController.ValueMember = "FilerID"

        ComboBoxAdv_SrcVolume.DataSource = volumeDV
        ComboBoxAdv_SrcVolume.DisplayMember = "Name"
        ComboBoxAdv_SrcVolume.ValueMember = "FlexVolID"

        ComboBoxAdv_SrcVolume.SelectedIndex = -1
        ComboBoxAdv_SrcController.SelectedIndex = -1

        ' Same filter the controller handler applies when nothing is selected, so the volume list
        ' starts out tied to no controller.
        volumeDV.RowFilter = "FilerID = -1"

        'set the datagridview details
        '*****************************************************************************
        DataGridView1.DataSource = FilerDS.SnapVaultSnapSchedule
        'hide all columns
        For Each col As DataGridViewColumn In DataGridView1.Columns
            ' Hide every column the binding generated, so only the five configured below are
            ' shown.
            col.Visible = False
        Next
        'show & format the columns we care about
        With DataGridView1.Columns("expController")
            .Visible = True
            .HeaderText = "Controller"
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .DisplayIndex = 0
        End With

        With DataGridView1.Columns("expVolume")
            .Visible = True
            .HeaderText = "Volume"
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .DisplayIndex = 1
        End With

        With DataGridView1.Columns("SnapName")
            .Visible = True
            .HeaderText = "Snapshot Name"
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .DisplayIndex = 2
        End With

        With DataGridView1.Columns("expSchedule")
            .Visible = True
            .HeaderText = "Schedule"
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            .DisplayIndex = 4
        End With

        With DataGridView1.Columns("Transfer")
            .Visible = True
            .HeaderText = "Transfer"
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            .DisplayIndex = 5
            .ReadOnly = True
        End With
        '*****************************************************************************

        AddHandler project.InitializationComplete, AddressOf ProjectInitDone
    End Sub

#Region "new object"
    ''' <summary>
    ''' On edit, the existing row is changed in place between BeginEdit and EndEdit. On new, a
    ''' detached row is filled first and then added. Afterwards only volume and name are cleared, so
    ''' controller, schedule, count and transfer carry over to the next entry.
    ''' </summary>
    Public Sub MakeDataRows()
        Dim ss As FilerDataSet.SnapVaultSnapScheduleRow
        If CurrentRecordID >= 0 Then
            ss = FilerDS.SnapVaultSnapSchedule.FindBySnapVaultSnapID(CurrentRecordID)
            ss.BeginEdit()
        Else
            ss = FilerDS.SnapVaultSnapSchedule.NewSnapVaultSnapScheduleRow
        End If

        Try
            ' The filer key is looked up from the controller's hostname through helper, not taken
            ' from the combo's SelectedValue.
            ss.FilerID = helper.GetFilerIDbyHostname(GetComboBoxValue(ComboBoxAdv_SrcController, "Hostname"))
            ss.VolumeID = CType(ComboBoxAdv_SrcVolume.SelectedValue, Integer)
            ss.SnapName = TextBox_SnapName.Text
            ' The count control's maximum is 255, which always fits Int16.
            ss.SnapCount = Convert.ToInt16(NumericUpDown_SnapVaultSnapCount.Value)
            ss.SnapSchedule = TextBox_SnapVaultSnapshotSchedule.Text
            ss.Transfer = CheckBox_Transfer.Checked

        Catch ex As ConstraintException
            HandleEx(ex)
            If CurrentRecordID >= 0 Then ss.CancelEdit()
            Exit Sub
        Catch ex As Exception
            HandleEx(ex)
            If CurrentRecordID >= 0 Then ss.CancelEdit()
            Exit Sub
        End Try

        If CurrentRecordID < 0 Then
            FilerDS.SnapVaultSnapSchedule.AddSnapVaultSnapScheduleRow(ss)
        Else
            ss.EndEdit()
            ' Marks the edited row unchanged, as the delete path does for the whole table.
            ss.AcceptChanges()
        End If
        ' Back to new-record mode, so the next save adds a row.
        CurrentRecordID = -1
        ComboBoxAdv_SrcVolume.SelectedIndex = -1
        TextBox_SnapName.Text = ""
        UpdateMe()
    End Sub
#End Region

#Region "update button state"
    ''' <summary>
    ''' Two steps: first New or Overwrite, then Save or Update only when both combos have a
    ''' selection, the count is above 0, and name and schedule are non-empty. For example, editing
    ''' row 5 with an empty name gives Overwrite; typing a name raises the state to Update.
    ''' </summary>
    Public Sub UpdateMe()
        UpdateSaveButton(Button_Save, IIf(CurrentRecordID < 0, SaveMode.[New], SaveMode.Overwrite), "")
        If ComboBoxAdv_SrcVolume.SelectedIndex <> -1 And ComboBoxAdv_SrcController.SelectedIndex <> -1 And NumericUpDown_SnapVaultSnapCount.Value > 0 And _
        TextBox_SnapName.Text <> "" And TextBox_SnapVaultSnapshotSchedule.Text <> "" Then
            UpdateSaveButton(Button_Save, IIf(CurrentRecordID < 0, SaveMode.Save, SaveMode.Update), "")
        End If

    End Sub
#End Region

#Region "populate a data row into the form"
    ''' <summary>
    ''' Controller is set before volume because selecting a controller refilters volumeDV, and the
    ''' volume must be in the filtered list to be selected. CurrentRecordID is set last, so the
    ''' final UpdateMe shows Update or Overwrite.
    ''' </summary>
    Public Sub Populate(ByVal dr As FilerDataSet.SnapVaultSnapScheduleRow)
        NumericUpDown_SnapVaultSnapCount.Value = CInt(dr.SnapCount)
        TextBox_SnapName.Text = dr.SnapName
        TextBox_SnapVaultSnapshotSchedule.Text = dr.SnapSchedule
        SetComboBoxValue(ComboBoxAdv_SrcController, dr.FilerRow.Hostname)
        ComboBoxAdv_SrcVolume.SelectedValue = dr.FlexVolRow.FlexVolID
        CheckBox_Transfer.Checked = dr.Transfer
        CurrentRecordID = dr.SnapVaultSnapID
        UpdateMe()
    End Sub


#End Region

#Region "control triggers"

    Private Sub NumericUpDown_SnapVaultSnapCount_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_SnapVaultSnapCount.ValueChanged
        UpdateMe()
    End Sub

    Private Sub TextBox_SnapName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_SnapName.TextChanged
        UpdateMe()
    End Sub

    Private Sub TextBox_SnapVaultSnapshotSchedule_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_SnapVaultSnapshotSchedule.MouseHover
        ' Text is reassigned on every hover; it shows the accepted day and hour list forms.
        ToolTip1.SetToolTip(TextBox_SnapVaultSnapshotSchedule, "Syntax: [day_list][@hour_list]" & Environment.NewLine & "    or [hour_list][@day_list]")
    End Sub

    Private Sub TextBox_SnapVaultSnapshotSchedule_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_SnapVaultSnapshotSchedule.TextChanged
        UpdateMe()
    End Sub

    Private Sub Button_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Clear.Click
        ClearForm()
    End Sub

    ''' <summary>
    ''' Resets every field and returns to new-record mode. A count of 0 keeps the save button out of
    ''' Save mode until the user raises it.
    ''' </summary>
    Private Sub ClearForm()
        ComboBoxAdv_SrcController.SelectedIndex = -1
        ComboBoxAdv_SrcVolume.SelectedIndex = -1
        TextBox_SnapName.Text = ""
        TextBox_SnapVaultSnapshotSchedule.Text = ""
        NumericUpDown_SnapVaultSnapCount.Value = 0
        CheckBox_Transfer.Checked = False
        CurrentRecordID = -1
        UpdateMe()
    End Sub



    Private Sub Button_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Save.Click
        MakeDataRows()
    End Sub

    ''' <summary>
    ''' SelectedValue is pasted into the filter text, e.g. FilerID 3 gives "FilerID = 3". With no
    ''' selection it falls back to the -1 filter.
    ''' </summary>
    Private Sub ComboBoxAdv_SrcController_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        UpdateMe()
        If ComboBoxAdv_SrcController.SelectedValue Is Nothing Then
            volumeDV.RowFilter = "FilerID = -1"
        Else
            volumeDV.RowFilter = "FilerID = " & ComboBoxAdv_SrcController.SelectedValue
        End If

    End Sub

    Private Sub ComboBoxAdv_SrcVolume_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        UpdateMe()
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Transfer.CheckedChanged
        UpdateMe()
    End Sub

#End Region

    ''' <summary>
    ''' Bound to CellClick. Works from the first selected row rather than e.RowIndex; the designer
    ''' sets full-row, single selection. The key comes from the hidden SnapVaultSnapID column.
    ''' </summary>
    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        'click selects row from grid for edit 
        If DataGridView1.SelectedRows.Count = 0 Then Exit Sub

        Dim DR As DataGridViewRow = DataGridView1.SelectedRows(0)
        Dim PrimaryKey As Long = CLng(DR.Cells("SnapVaultSnapID").Value)

        Dim jRows As FilerDataSet.SnapVaultSnapScheduleRow
        jRows = FilerDS.SnapVaultSnapSchedule.FindBySnapVaultSnapID(CInt(PrimaryKey))
        ' No matching row: the click is ignored.
        If jRows Is Nothing Then
        Else
            Populate(jRows)
        End If

    End Sub

    ''' <summary>
    ''' Removes the selected schedule after a Yes answer. AcceptChanges drops the row from the table
    ''' at once.
    ''' </summary>
    Private Sub Button_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Delete.Click

        If DataGridView1.SelectedRows.Count = 0 Then Exit Sub

        Dim DR As DataGridViewRow = DataGridView1.SelectedRows(0)
        Dim PrimaryKey As Long = CLng(DR.Cells("SnapVaultSnapID").Value)
        Dim jRows As FilerDataSet.SnapVaultSnapScheduleRow
        jRows = FilerDS.SnapVaultSnapSchedule.FindBySnapVaultSnapID(CInt(PrimaryKey))
        If jRows Is Nothing Then
        Else
            Dim resp As DialogResult = CType(MsgBox("Delete SnapVault Schedule (" & jRows.SnapName & ")?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Delete SnapVault Schedule?"), DialogResult)
            If resp = DialogResult.Yes Then
                jRows.Delete()
                FilerDS.SnapVaultSnapSchedule.AcceptChanges()
                ' If the deleted row was loaded in the form, the form is cleared, so a later save
                ' does not look up the removed key.
                If CurrentRecordID = PrimaryKey Then
                    'clear control
                    ClearForm()
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Detaches the handlers added in ProjectInitDone, so the next InitializationComplete does not
    ''' attach them a second time.
    ''' </summary>
    Protected Overrides Sub ProjectClosedHandler(ByVal sender As Object, ByVal e As System.EventArgs)

        MyBase.ProjectClosedHandler(sender, e)

        RemoveHandler ComboBoxAdv_SrcController.SelectedIndexChanged, AddressOf ComboBoxAdv_SrcController_SelectedIndexChanged
        RemoveHandler ComboBoxAdv_SrcVolume.SelectedIndexChanged, AddressOf ComboBoxAdv_SrcVolume_SelectedIndexChanged

    End Sub


    Public Sub ProjectInitDone()
        AddHandler ComboBoxAdv_SrcController.SelectedIndexChanged, AddressOf ComboBoxAdv_SrcController_SelectedIndexChanged
        AddHandler ComboBoxAdv_SrcVolume.SelectedIndexChanged, AddressOf ComboBoxAdv_SrcVolume_SelectedIndexChanged
        ' Applies the volume filter for the current controller selection directly, since no
        ' selection event fired while the handlers were detached.
        ComboBoxAdv_SrcController_SelectedIndexChanged(Me, Nothing)
    End Sub


End Class
