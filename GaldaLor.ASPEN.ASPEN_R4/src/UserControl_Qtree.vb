Imports CalreRix.ASPEN_Util
Imports CalreRix.SDS_Globals
Imports CalreRix.FilerDataSet
Imports CalreRix
Imports System.Reflection
Imports System.ComponentModel

Partial Public Class UserControl_Qtree

#Region "Properties and Variables "
    ''' <summary>
    ''' Set and passed to UpdateSaveButton only by clearform. The other paths pass a SaveMode value
    ''' to UpdateSaveButton directly.
    ''' </summary>
    Private SaveButtonMode As SaveMode

    ''' <summary>
    ''' QtreeID of the row loaded in the form, or -1 while a new qtree is being added. MakeDataRows,
    ''' UpdateMe and SetStatus all branch on whether it is negative. UpdateMe also hands it to the
    ''' collision check so that a record never collides with itself.
    ''' </summary>
    Public CurrentRecordID As Long = -1

    ''' <summary>
    ''' Filtered view over the FlexVol table that feeds the volume combo. The controller handler
    ''' narrows it to one filer, so only volumes of the chosen controller can be picked.
    ''' </summary>
    Private dvVolumes As DataView
    Private WithEvents colName As New DataGridViewTextBoxColumn
    Private WithEvents colController As New DataGridViewComboBoxColumn
    Private WithEvents colVolume As New DataGridViewComboBoxColumn

    <Category("GaldaLor"), Description("Name of the qtree")> _
    Public Property QtreeName() As String
        Get
            Return TextBox_QtreeName.Text
        End Get
        Set(ByVal value As String)
            TextBox_QtreeName.Text = value
        End Set
    End Property

    <Category("GaldaLor"), Description("Name of the volume the qtree is contained within")> _
    Public Property Volume() As String
        Get
            Return GetComboBoxValue(ComboBox_Volume, "Name")
        End Get
        Set(ByVal value As String)
            ' Nothing or an empty string clears the selection. Any other name is resolved against
            ' the currently selected controller, so Controller must be set before Volume, as
            ' Populate and clearform do.
            If value Is Nothing Or value = "" Then
                ComboBox_Volume.SelectedIndex = -1
            Else
                Dim _containerfilerID As Long = helper.GetFilerIDbyHostname(Controller)
                If _containerfilerID > -1 Then
                    ' Single quotes are doubled for the row filter, so a'b becomes 'a''b'. The
                    ' selection changes only when exactly one volume matches; otherwise the
                    ' previous selection stays.
                    Dim fvrows As FlexVolRow() = FilerDS.FlexVol.Select("Name = '" & value.Replace("'", "''") & "' and filerID=" & _containerfilerID)
                    If fvrows.Length = 1 Then ComboBox_Volume.SelectedValue = fvrows(0).FlexVolID
                End If
            End If
        End Set
    End Property
    Public Property Controller() As String
        Get
            Return GetComboBoxValue(ComboBox_Controller, "Hostname")
        End Get
        Set(ByVal value As String)
            SetComboBoxValue(ComboBox_Controller, value)
        End Set
    End Property
    Public Property SecurityStyle() As String
        Get
            Return GetComboBoxValue(ComboBox_SecurityStyle, Nothing)
        End Get
        Set(ByVal value As String)
            SetComboBoxValue(ComboBox_SecurityStyle, value)
        End Set
    End Property
    Public Property QuotaUnit() As String
        Get
            Return GetComboBoxValue(ComboBox_QuotaUnit, Nothing)
        End Get
        Set(ByVal value As String)
            SetComboBoxValue(ComboBox_QuotaUnit, value)
        End Set
    End Property
    Public Property QuotaValue() As Int64
        Get
            Return CLng(NumericUpDown_QuotaValue.Value)
        End Get
        Set(ByVal value As Int64)
            ' NumericUpDown throws if the value lies outside its range, which the designer sets to
            ' 0 through 16000.
            NumericUpDown_QuotaValue.Value = value
        End Set
    End Property

    ''' <summary>
    ''' Held WithEvents only to receive QtreeRowDeleting. It is assigned in SetProject.
    ''' </summary>
    Private WithEvents myQtreeTable As QtreeDataTable
    ''' <summary>
    ''' -1 means the loaded qtree is not a SnapMirror destination. Populate fills it from the row,
    ''' and SetStatus and SetDisabledForDestination read it.
    ''' </summary>
    Private _snapMirrorId As Integer = -1
    Property SnapMirrorId As Integer
        Get
            Return _snapMirrorId
        End Get
        Set(ByVal value As Integer)
            _snapMirrorId = value
        End Set
    End Property

    ''' <summary>
    ''' -1 means the loaded qtree is not a SnapVault destination. It follows the same rules as the
    ''' SnapMirror ID.
    ''' </summary>
    Private _snapVaultId As Integer = -1
    Property SnapVaultId As Integer
        Get
            Return _snapVaultId
        End Get
        Set(ByVal value As Integer)
            _snapVaultId = value
        End Set
    End Property
#End Region

#Region "Events"

    Private Sub TextBox_QtreeName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_QtreeName.TextChanged

        ' A blank name keeps the error from validateQTreeName and leaves Save disabled, so
        ' UpdateMe runs only for non-blank names.
        If validateQTreeName() Then UpdateMe()

    End Sub

    ''' <summary>
    ''' Not bound with Handles. It is attached in ProjectInitDone and detached in
    ''' ProjectClosedHandler so that loading a project does not fire it.
    ''' </summary>
    Private Sub ComboBox_Volume_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        UpdateMe()
    End Sub

    Private Sub ComboBox_Controller_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'filter active volume by volume if possible
        Dim _controller As String = Controller
        ' Rebuilds the volume list for the chosen filer, sorted by name. A selected volume from
        ' another filer drops out of the list.
        dvVolumes.RowFilter = "FilerID = " & helper.GetFilerIDbyHostname(_controller)
        dvVolumes.Sort = "Name"
    End Sub

    Private Sub ComboBox_SecurityStyle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_SecurityStyle.SelectedIndexChanged
        UpdateMe()
    End Sub

    
    Private Sub NumericUpDown_QuotaValue_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDown_QuotaValue.ValueChanged
        UpdateMe()
    End Sub

    Private Sub ComboBox_VolumeUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_QuotaUnit.SelectedIndexChanged
        UpdateMe()
    End Sub
    Private Sub Button_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Clear.Click
        clearform()
    End Sub

    ''' <summary>
    ''' Each setter fires its control's change handler, so UpdateMe runs several times during the
    ''' reset. The final UpdateSaveButton, SetStatus and SetDisabledForDestination calls settle the
    ''' form in Add state once CurrentRecordID is -1, unlocking the fields of a loaded existing qtree.
    ''' </summary>
    Private Sub clearform()
        'Clears all data entry fields
        Controller = ""
        Volume = ""
        QtreeName = ""
        SecurityStyle = ""
        QuotaValue = 0
        ' Restores the designer's default unit.
        QuotaUnit = "GiB"

        SaveButtonMode = SaveMode.Add
        CurrentRecordID = -1
        UpdateSaveButton(Button_Save, SaveButtonMode, "")
        SetStatus()
        SetDisabledForDestination(True)


    End Sub
    Private Sub Button_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Save.Click

        If Controller = "" Or Volume = "" Then Return
        If Not validateQTreeName() Then Return

        ' After an add, MakeDataRows leaves CurrentRecordID at -1 and blanks the name. UpdateMe
        ' then turns the Update mode set here into AddActive, and then into Add because the name
        ' is empty. After an edit the button ends in UpdateActive unless a duplicate is found.
        MakeDataRows()
        UpdateSaveButton(Button_Save, SaveMode.Update, "")
        UpdateMe()
    End Sub

    Private Sub UserControl_Qtree_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter

    End Sub

    Public Sub FocusQtreeNameField()
        TextBox_QtreeName.Focus()
    End Sub

    ''' <summary>
    ''' Writes the form into the Qtree table. A negative CurrentRecordID creates a new row;
    ''' otherwise the row with that ID is edited in place. Volume sizes are recalculated in both
    ''' cases.
    ''' </summary>
    Private Sub MakeDataRows()
        Dim _row As QtreeRow

        If CurrentRecordID < 0 Then
            _row = FilerDS.Qtree.NewQtreeRow()
        Else
            _row = FilerDS.Qtree.FindByQtreeID(CurrentRecordID)
            _row.BeginEdit()
        End If

        _row.Name = QtreeName
        _row.FilerID = helper.GetFilerIDbyHostname(Controller)
        ' The volume ID is looked up with the FilerID assigned on the previous line, so these two
        ' assignments must stay in this order.
        _row.VolumeID = helper.GetVolumeIDbyName(_row.FilerID, Volume)
        _row.SecurityStyle = SecurityStyle
        ' The spin box caps the value at 16000, so narrowing it to Integer cannot overflow.
        _row.Quota = CInt(QuotaValue)
        ' Populate maps the stored label back with GetBase2UnitLabel before setting the combo. The
        ' two conversions must therefore round-trip MiB, GiB and TiB.
        _row.QuotaUnit = GetBase10UnitLabel(QuotaUnit)

        If CurrentRecordID < 0 Then  'This is a New Row
            FilerDS.Qtree.AddQtreeRow(_row)

            'clear form after add
            TextBox_QtreeName.Text = ""
            UpdateSaveButton(Button_Save, SaveMode.Add, "")

        Else
            _row.EndEdit()
            ' Commits the edit so the row reads as unchanged in the DataSet.
            _row.AcceptChanges()
            ' Renaming a qtree that is a mirror or vault destination also renames the destination
            ' stored in that relationship.
            If Not _row.IsSnapMirrorIdNull AndAlso _row.SnapMirrorId > -1 Then helper.UpdateSnapMirrorDestQtreeName(_row.SnapMirrorId, _row.Name)
            If Not _row.IsSnapVaultIdNull AndAlso _row.SnapVaultId > -1 Then helper.UpdateSnapVaultDestQtreeName(_row.SnapVaultId, _row.Name)

            CurrentRecordID = _row.QtreeID
            UpdateSaveButton(Button_Save, SaveMode.Update, "")
        End If

        helper.RecalcVolumeSizes(_row.VolumeID)
    End Sub

    Public Sub Populate(ByVal qDataRow As QtreeRow)

        ' Set before the field setters run, because each setter fires a handler that calls
        ' UpdateMe, and UpdateMe's collision check must exclude this record.
        CurrentRecordID = qDataRow.QtreeID

        QtreeName = qDataRow.Name
        Dim enabledState As Boolean = True
        ' Qtrees flagged as existing objects have their fields locked through
        ' SetDisabledForDestination(False).
        If qDataRow.ExistingObject Then
            enabledState = False
        End If
        
        ' Controller is set before Volume because the Volume setter resolves the name through the
        ' selected controller.
        Controller = helper.GetHostnamebyFilerID(qDataRow.FilerID)
        Volume = helper.GetVolumeNamebyID(qDataRow.VolumeID)
        SecurityStyle = qDataRow.SecurityStyle
        QuotaValue = qDataRow.Quota
        QuotaUnit = GetBase2UnitLabel(qDataRow.QuotaUnit)

        ' Done after the setters, whose handlers called UpdateMe, so the freshly loaded record
        ' starts with Save disabled until a later change.
        Button_Save.Enabled = False
        UpdateSaveButton(Button_Save, SaveMode.Update, "")

        ' Reset first so that IDs from the previously loaded qtree do not carry over. The null
        ' checks are needed because reading a null column through a typed row property throws.
        SnapMirrorId = -1
        SnapVaultId = -1

        If Not qDataRow.IsSnapMirrorIdNull AndAlso qDataRow.SnapMirrorId > -1 Then SnapMirrorId = qDataRow.SnapMirrorId
        If Not qDataRow.IsSnapVaultIdNull AndAlso qDataRow.SnapVaultId > -1 Then SnapVaultId = qDataRow.SnapVaultId
        SetDisabledForDestination(enabledState)

        SetStatus()
    End Sub

    ''' <summary>
    ''' Builds the status line as Editing or Adding. A destination message overrides it when the
    ''' loaded qtree is a SnapMirror destination, or failing that a SnapVault one, so mirror wins
    ''' when both are set.
    ''' </summary>
    Public Sub SetStatus()
        Dim _myQtreeRow As QtreeRow
        Dim _mySnapMirrorRow As SnapMirrorRow
        Dim _destPath As String
        Dim _mySnapVaultRow As SnapVaultRow
        Dim _destVaultPath As String

        If CurrentRecordID >= 0 Then
            _myQtreeRow = FilerDS.Qtree.FindByQtreeID(CurrentRecordID)

            ' The row has left the table, so the form falls back to add mode and the label keeps
            ' its previous text.
            If _myQtreeRow Is Nothing Then
                CurrentRecordID = -1
            Else
                If _myQtreeRow.FilerRow IsNot Nothing Then
                    Label_Status.Text = "Status: Editing " & _myQtreeRow.Name & " on " & _
                         _myQtreeRow.FilerRow.Hostname & ":" & _
                         _myQtreeRow.FlexVolRow.Name & "  (Click Clear to start new qtree)"
                End If

            End If
        Else
            Label_Status.Text = "Status: Adding new qtree"

        End If


        If SnapMirrorId > -1 Then
            _mySnapMirrorRow = FilerDS.SnapMirror.FindBySnapMirrorID(SnapMirrorId)
            If Not _mySnapMirrorRow Is Nothing Then
                _destPath = _mySnapMirrorRow.expSrcPath
                Label_Status.Text = "This QTree is destination for SnapMirror of " & _destPath
            End If
        ElseIf SnapVaultId > -1 Then
            _mySnapVaultRow = FilerDS.SnapVault.FindBySnapVaultID(SnapVaultId)
            If Not _mySnapVaultRow Is Nothing Then
                _destVaultPath = _mySnapVaultRow.expSrcPath
                Label_Status.Text = "This QTree is destination for SnapVault of " & _destVaultPath
            End If
        End If

        ' The label ellipsizes long text, so the tooltip carries the full message.
        ToolTip1.SetToolTip(Label_Status, Label_Status.Text)

    End Sub

    ''' <summary>
    ''' Recomputes the save button after any field change. For example, while editing record 7 the
    ''' button becomes UpdateActive. If another qtree in the same volume already has the typed name,
    ''' the error icon appears and the mode drops to plain Update. A blank volume or name drops it
    ''' to Update, or to Add while adding.
    ''' </summary>
    Public Sub UpdateMe()
        If CurrentRecordID >= 0 Then
            UpdateSaveButton(Button_Save, SaveMode.UpdateActive, "")
        Else
            UpdateSaveButton(Button_Save, SaveMode.AddActive, "")
        End If
        If Controller <> "" AndAlso Volume <> "" AndAlso QtreeName <> "" Then
            ' GetVolumeIDbyName needs the filer ID as well as the volume name, so the controller
            ' hostname is resolved first.
            Dim _volumeID As Long = helper.GetVolumeIDbyName(helper.GetFilerIDbyHostname(Controller), Volume)
            If helper.CheckForNameCollision(_volumeID, NodeType.FLEXVOL, QtreeName, NodeType.QTREE, CurrentRecordID) Then
                ErrorProvider1.SetError(TextBox_QtreeName, "Duplicate Qtree Name in Volume (" & Volume & ")")
                UpdateSaveButton(Button_Save, IIf(CurrentRecordID >= 0, SaveMode.Update, SaveMode.Add), "")
            Else
                ErrorProvider1.SetError(TextBox_QtreeName, "")
            End If
        ElseIf QtreeName.Trim <> "" Then
            ErrorProvider1.SetError(TextBox_QtreeName, "")
        End If

        If Volume = "" Or QtreeName = "" Then
            UpdateSaveButton(Button_Save, IIf(CurrentRecordID >= 0, SaveMode.Update, SaveMode.Add), "")
        End If

        SetStatus()

        'Disable new qtree creations on snapmirror or snapvault destinations. A loaded existing
        'object keeps its fields locked, as Populate left them.
        SetDisabledForDestination(CurrentRecordID < 0 OrElse Not FilerDS.Qtree.FindByQtreeID(CurrentRecordID).ExistingObject)
    End Sub
    
    ''' <summary>
    ''' Binds the combos and the grid to the project's FilerDS tables. The selection handlers are
    ''' deferred until InitializationComplete.
    ''' </summary>
    Public Overrides Sub SetProject(ByRef proj As SDSProject)
        MyBase.SetProject(proj)
        'Set combo box datasources
        ComboBox_Controller.DataSource = FilerDS.Filer
        ComboBox_Controller.DisplayMember = "Hostname"

        dvVolumes = New DataView()
        dvVolumes.Table = FilerDS.FlexVol
        ComboBox_Volume.DataSource = dvVolumes
        ComboBox_Volume.DisplayMember = "Name"
        ComboBox_Volume.ValueMember = "FlexVolId"

        ' With no controller selected and a filter on FilerID -1, the value the code treats as no
        ' filer, the volume list starts out empty.
        ComboBox_Controller.SelectedIndex = -1
        dvVolumes.RowFilter = "FilerID = -1"

        DataGridView_Qtree.DataSource = FilerDS.Qtree

        ' Make all columns non-visible
        Dim column As DataGridViewColumn
        ' Every bound column stays in the grid but hidden, including the ID columns that
        ' CellDoubleClick and CellValidating read. Only three columns are shown again below.
        For Each column In DataGridView_Qtree.Columns
            column.Visible = False
        Next

        ' Reset visibility for needed columns
        With DataGridView_Qtree.Columns("Name")
            .Visible = True
            .HeaderText = "Qtree Name"
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .DisplayIndex = 0
        End With

        ' Controller and volume are read-only, leaving Name as the only editable grid column, and
        ' CellValidating checks it.
        With DataGridView_Qtree.Columns("expController")
            .Visible = True
            .HeaderText = "Controller"
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .DisplayIndex = 1
            .ReadOnly = True
        End With

        With DataGridView_Qtree.Columns("expVolume")
            .Visible = True
            .HeaderText = "Volume"
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .DisplayIndex = 2
            .ReadOnly = True
        End With

        ' Hooks the WithEvents field so that QtreeRowDeleting reaches myQtreeTable_RowDeleting.
        myQtreeTable = FilerDS.Qtree

        AddHandler project.InitializationComplete, AddressOf ProjectInitDone
    End Sub

    ''' <summary>
    ''' Loads the double-clicked qtree into the form. The row is taken from the selected rows, or
    ''' from the first selected cell when no whole row is selected.
    ''' </summary>
    Private Sub DataGridView_Qtree_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView_Qtree.CellDoubleClick
        Dim _QtreeID As Long
        Dim _row As DataGridViewRow

        If DataGridView_Qtree.SelectedRows.Count > 0 Then
            _row = DataGridView_Qtree.SelectedRows(0)

        ElseIf DataGridView_Qtree.SelectedCells.Count > 0 Then
            _row = DataGridView_Qtree.Rows(DataGridView_Qtree.SelectedCells(0).RowIndex)
        Else
            Exit Sub
        End If

        ' Read from the hidden QtreeID column.
        _QtreeID = CLng(_row.Cells("QtreeID").Value)

        Dim _driveRow As QtreeRow = FilerDS.Qtree.FindByQtreeID(_QtreeID)

        If Not _driveRow Is Nothing Then
            CurrentRecordID = _QtreeID
            Populate(_driveRow)
        End If
    End Sub

    Private Sub DataGridView_Qtree_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView_Qtree.CellEndEdit
        ' Clears the duplicate-name error that CellValidating may have left on the row.
        DataGridView_Qtree.Rows(e.RowIndex).ErrorText = String.Empty
    End Sub

    Private Sub DataGridView_Qtree_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView_Qtree.CellValidated

    End Sub
    ''' <summary>
    ''' Checks grid edits to Name before they are committed. Existing objects cannot be renamed,
    ''' blank names are refused, and a name already used by another qtree on the same filer and
    ''' volume gets a row error that stays until the edit ends.
    ''' </summary>
    Private Sub DataGridView_Qtree_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView_Qtree.CellValidating
        If DataGridView_Qtree.Columns(e.ColumnIndex).Name = "Name" Then
            ' Check for duplicate Qtree name within container volume and on same filer.

            Dim _rowIndex As Long = e.RowIndex
            Dim filerID As Long = DataGridView_Qtree.Rows(_rowIndex).Cells("FilerID").Value
            Dim volumeID As Long = DataGridView_Qtree.Rows(_rowIndex).Cells("VolumeID").Value
            Dim _tmpQtreeID As Long = DataGridView_Qtree.Rows(_rowIndex).Cells("QtreeID").Value
            Dim _tmpQtreeRow As QtreeRow = FilerDS.Qtree.FindByQtreeID(_tmpQtreeID)

            'Dont allow rename.
            If _tmpQtreeRow.ExistingObject AndAlso e.FormattedValue <> _tmpQtreeRow.Name Then
                MsgBox("Existing Qtree can not be renamed.")
                ' CancelEdit restores the old cell value, and e.Cancel keeps the cell in edit
                ' mode.
                Me.DataGridView_Qtree.CancelEdit() ' Put back value that was changed
                e.Cancel = True
                Exit Sub
            End If


            ' Dont allow emptyness in names
            If e.FormattedValue = "" Then
                Me.DataGridView_Qtree.CancelEdit()
                e.Cancel = True
                Exit Sub
            End If

            'Colllision Test
            'if somehow the tree name becomes the same as the existing one; then also cancel and restore
            Dim _collisionCheckQuery As String = "FilerID = " & filerID & " AND VolumeID = " & volumeID & _
                                                 " AND QtreeID <> " & _tmpQtreeID & _
                                                 " AND Name ='" & CStr(e.FormattedValue).Replace("'", "''") & "'"
            ' Quotes are doubled as in the Volume setter. The QtreeID condition excludes the row
            ' itself, so keeping an unchanged name passes.
            Dim _collisions() As QtreeRow = FilerDS.Qtree.Select(_collisionCheckQuery)
            If _collisions.Length > 0 Then
                DataGridView_Qtree.Rows(e.RowIndex).ErrorText = "Cannot have duplicate qtree name."
                e.Cancel = True
            End If

            If e.Cancel Then Exit Sub
            ' When the edited grid row is the one loaded in the form, the text box follows the new
            ' name and destination relationships are renamed as in MakeDataRows.
            If CurrentRecordID = _tmpQtreeID Then
                Me.QtreeName = e.FormattedValue

                'Rename any existing snapshot to reflect new qtree name
                If Not _tmpQtreeRow.IsSnapMirrorIdNull AndAlso _tmpQtreeRow.SnapMirrorId > -1 Then helper.UpdateSnapMirrorDestQtreeName(_tmpQtreeRow.SnapMirrorId, Me.QtreeName)
                If Not _tmpQtreeRow.IsSnapVaultIdNull AndAlso _tmpQtreeRow.SnapVaultId > -1 Then helper.UpdateSnapVaultDestQtreeName(_tmpQtreeRow.SnapVaultId, Me.QtreeName)
            End If


        End If
    End Sub
    ''' <summary>
    ''' Deleting the row loaded in the form would leave CurrentRecordID pointing at nothing, so the
    ''' form is reset to add mode.
    ''' </summary>
    Private Sub myQtreeTable_RowDeleting(ByVal sender As Object, ByVal e As QtreeRowChangeEvent) Handles myQtreeTable.QtreeRowDeleting
        'If the row being modified and then deleted.. clear the modified states in form
        If CurrentRecordID = e.Row.QtreeID Then
            clearform()
        End If

    End Sub

#End Region

#Region "Helpers"
    ''' <summary>
    ''' For destination qtrees, controller, volume and option fields are locked whatever isEnabled
    ''' says. Otherwise isEnabled drives every field except security style, which is always enabled.
    ''' </summary>
    Private Sub SetDisabledForDestination(ByVal isEnabled As Boolean)
        'Disable new qtree creation if in snapmirror or snapvault destination
        If SnapMirrorId > -1 Or SnapVaultId > -1 Then
            ComboBox_Controller.Enabled = False
            ComboBox_Volume.Enabled = False
            ComboBox_SecurityStyle.Enabled = False
            ComboBox_QuotaUnit.Enabled = False
            NumericUpDown_QuotaValue.Enabled = False

        Else
            ComboBox_Controller.Enabled = isEnabled
            ComboBox_Volume.Enabled = isEnabled
            TextBox_QtreeName.Enabled = isEnabled
            ComboBox_SecurityStyle.Enabled = True
            ComboBox_QuotaUnit.Enabled = isEnabled
            NumericUpDown_QuotaValue.Enabled = isEnabled
        End If
    End Sub

    ''' <summary>
    ''' Trim makes a name of only spaces count as blank. A failing name disables Save directly
    ''' rather than through UpdateSaveButton.
    ''' </summary>
    Private Function validateQTreeName() As Boolean
        'Check if blank
        If QtreeName.Trim = "" Then
            ErrorProvider1.SetError(TextBox_QtreeName, "QTree name is missing")
            Button_Save.Enabled = False
            Return False
        End If

        ErrorProvider1.SetError(TextBox_QtreeName, "")
        Return True
    End Function

#End Region

    ''' <summary>
    ''' Calling the controller handler once applies the volume filter for whichever controller is
    ''' selected after loading.
    ''' </summary>
    Sub ProjectInitDone()
        'These event handlers have to be added after the project is loaded. We don't want 
        'the data when filling the datasets in the SetProject method. That would mess with 
        'the MoveCurrent operation.
        AddHandler ComboBox_Controller.SelectedIndexChanged, AddressOf ComboBox_Controller_SelectedIndexChanged
        AddHandler ComboBox_Volume.SelectedIndexChanged, AddressOf ComboBox_Volume_SelectedIndexChanged
        ComboBox_Controller_SelectedIndexChanged(Me, Nothing)
    End Sub

    Protected Overrides Sub ProjectClosedHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        ' We have to remove the handlers so that the controls will not be changed
        ' during the load of a new project.
        RemoveHandler ComboBox_Controller.SelectedIndexChanged, AddressOf ComboBox_Controller_SelectedIndexChanged
        RemoveHandler ComboBox_Volume.SelectedIndexChanged, AddressOf ComboBox_Volume_SelectedIndexChanged
        ' Returns the form to add mode for the next project. Blanking the name fires TextChanged,
        ' which shows the missing-name error.
        CurrentRecordID = -1
        QtreeName = ""

    End Sub

End Class
