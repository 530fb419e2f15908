Imports System.Windows.Forms
Imports System.Linq
Imports CalreRix
Imports CalreRix.ASPEN_Util
Imports CalreRix.SDS_Globals
Imports GaldaLor.Synergy

Imports System.Windows.Forms.DataGridView

''' <summary>
''' Lets the user define, edit and delete mirroring relationships held in the project's SnapMirror
''' table, using cascading combo boxes fed by DataViews over the Filer, FlexVol and Qtree tables.
''' SetProject must run first: it binds the views and the grid and subscribes to
''' InitializationComplete, and only then does ProjectInitDone attach the SelectedIndexChanged
''' handlers that narrow volumes to the chosen controller and qtrees to the chosen volume. Every
''' edit funnels through UpdateMe, which sets the Save button mode and refuses volume pairs with
''' incompatible aggregate types. Save runs MakeDataRows, which creates a row through helper or
''' rewrites the row named by currentRecordID, then raises Updated; a double-click on the grid loads
''' a row back through Populate.
''' </summary>
Public Class UserControl_SnapMirror
    Inherits GaldaLor.ASPEN.ASPEN_R4.SDSBaseUserControl

    ''' <summary>
    ''' Each side gets its own view so the source and destination lists can carry different row
    ''' filters over the same table.
    ''' </summary>
    Private srcVolDV As DataView
    Private destVolDV As DataView
    Private srcQtDV As DataView
    ''' <summary>
    ''' Two views over Filer give each controller combo its own currency manager, so picking a
    ''' source controller does not move the destination one.
    ''' </summary>
    Private srcControllerDV As DataView
    Private destControllerDV As DataView

    ''' <summary>
    ''' -1 means the form is adding a new relationship; any value of 0 or more is the SnapMirrorID
    ''' being edited. Populate sets it and Clear resets it, and it decides both the Save mode in
    ''' UpdateMe and the create or update path in MakeDataRows.
    ''' </summary>
    Private currentRecordID As Long = -1

    ''' <summary>
    ''' Declared WithEvents so RowChanged on the shared table reaches mySnapMirrorTable_RowChanged;
    ''' it is assigned only at the end of SetProject.
    ''' </summary>
    Private WithEvents mySnapMirrorTable As FilerDataSet.SnapMirrorDataTable

    ''' <summary>
    ''' Raised by Button_Save_Click after MakeDataRows has written to the dataset.
    ''' </summary>
    Public Event Updated(ByVal sender As Object, ByVal e As System.EventArgs)

    ''' <summary>
    ''' Read through the Hostname column of the selected controller row; the setter picks the entry
    ''' by that host name through ASPEN_Util.
    ''' </summary>
    Public Property SrcController() As String
        Get
            Return ASPEN_Util.GetComboBoxValue(ComboBoxAdv_SrcController, "Hostname")
        End Get
        Set(ByVal value As String)
            ASPEN_Util.SetComboBoxValue(ComboBoxAdv_SrcController, value)
        End Set
    End Property

    ''' <summary>
    ''' The getter reads the volume's Name column. The setter resolves a name to a FlexVolID inside
    ''' the currently selected source controller, so the controller must be set before the volume.
    ''' Nothing or an empty string clears the selection. A name with a quote such as O'Brien becomes
    ''' 'O''Brien' in the filter. Only exactly one match is selected; zero or several leave the
    ''' selection unchanged.
    ''' </summary>
    Public Property SrcVolume() As String
        Get
            Return ASPEN_Util.GetComboBoxValue(ComboBoxAdv_SrcVolume, "Name")
        End Get
        Set(ByVal value As String)
            If (value Is Nothing) Or (value = "") Then
                ComboBoxAdv_SrcVolume.SelectedIndex = -1
                Return
            End If
            ' SelectedValue is the FilerID, because SetProject made FilerID the ValueMember.
            Dim sfid As Long = ComboBoxAdv_SrcController.SelectedValue
            If (sfid > -1) Then
                Dim rows() As FilerDataSet.FlexVolRow = FilerDS.FlexVol.Select( _
                          "Name = '" & value.Replace("'", "''") & "' and filerid=" & sfid)
                If rows.Length = 1 Then
                    ComboBoxAdv_SrcVolume.SelectedValue = rows(0).FlexVolID
                End If
            End If

        End Set
    End Property

    ''' <summary>
    ''' Uses the Name column of the selected qtree; clearing with an empty string is how
    ''' NonQtree_CheckedChanged and Clear empty it.
    ''' </summary>
    Public Property SrcQtree() As String
        Get
            Return ASPEN_Util.GetComboBoxValue(ComboBoxAdv_SrcQtree, "Name")
        End Get
        Set(ByVal value As String)
            ASPEN_Util.SetComboBoxValue(ComboBoxAdv_SrcQtree, value)
        End Set
    End Property

    Public Property DestController() As String
        Get
            Return ASPEN_Util.GetComboBoxValue(ComboBoxAdv_DestController, "Hostname")
        End Get
        Set(ByVal value As String)
            ASPEN_Util.SetComboBoxValue(ComboBoxAdv_DestController, value)
        End Set
    End Property

    ''' <summary>
    ''' Same lookup as SrcVolume, but scoped to the selected destination controller.
    ''' </summary>
    Public Property DestVolume() As String
        Get
            Return ASPEN_Util.GetComboBoxValue(ComboBoxAdv_DestVolume, "Name")
        End Get
        Set(ByVal value As String)
            If (value Is Nothing) Or (value = "") Then
                ComboBoxAdv_DestVolume.SelectedIndex = -1
                Return
            End If
            Dim dfid As Long = ComboBoxAdv_DestController.SelectedValue
            If (dfid > -1) Then
                Dim rows() As FilerDataSet.FlexVolRow = FilerDS.FlexVol.Select( _
                          "Name = '" & value.Replace("'", "''") & "' and filerID=" & dfid)

                If rows.Length = 1 Then
                    ComboBoxAdv_DestVolume.SelectedValue = rows(0).FlexVolID
                End If
            End If

        End Set
    End Property

    ''' <summary>
    ''' The destination qtree is typed rather than chosen, since MakeDataRows creates or renames a
    ''' Qtree row under this name instead of pointing at an existing one.
    ''' </summary>
    Public Property DestQtree() As String
        Get
            Return TextBox_DestQtree.Text
        End Get
        Set(ByVal value As String)
            TextBox_DestQtree.Text = value
        End Set
    End Property

    ''' <summary>
    ''' The four schedule boxes hold raw text; MakeDataRows stores an empty box as "-", and
    ''' ValidateTextBox knows the allowed range of each.
    ''' </summary>
    Public Property SchedMinute() As String
        Get
            Return TextBox_Minute.Text
        End Get
        Set(ByVal value As String)
            TextBox_Minute.Text = value
        End Set
    End Property

    Public Property SchedHour() As String
        Get
            Return TextBox_Hour.Text
        End Get
        Set(ByVal value As String)
            TextBox_Hour.Text = value
        End Set
    End Property

    Public Property SchedDOM() As String
        Get
            Return TextBox_DayMonth.Text
        End Get
        Set(ByVal value As String)
            TextBox_DayMonth.Text = value
        End Set
    End Property

    Public Property SchedDOW() As String
        Get
            Return TextBox_DayWeek.Text
        End Get
        Set(ByVal value As String)
            TextBox_DayWeek.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Kept as text; TextBox_KBS_TextChanged marks non-numeric input, and MakeDataRows writes it as
    ''' kbs= into Options.
    ''' </summary>
    Public Property Throttle() As String
        Get
            Return TextBox_KBS.Text
        End Get
        Set(ByVal value As String)
            TextBox_KBS.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Editable only while Synchronous is checked, see
    ''' CheckBoxAdv_SyncSnapMirror_CheckStateChanged.
    ''' </summary>
    Public Property Outstanding() As String
        Get
            Return TextBox_Outstanding.Text
        End Get
        Set(ByVal value As String)
            TextBox_Outstanding.Text = value
        End Set
    End Property

    Public Property WindowSize() As String
        Get
            Return TextBox_WSize.Text
        End Get
        Set(ByVal value As String)
            TextBox_WSize.Text = value
        End Set
    End Property

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Everything below reads FilerDS and project only after MyBase.SetProject has run.
    ''' </summary>
    Public Overrides Sub SetProject(ByRef proj As CalreRix.SDSProject)

        MyBase.SetProject(proj)

        Me.srcControllerDV = New DataView(Me.FilerDS.Filer)
        Me.destControllerDV = New DataView(Me.FilerDS.Filer)
        ComboBoxAdv_DestController.DataSource = destControllerDV
        ComboBoxAdv_SrcController.DataSource = srcControllerDV
        ComboBoxAdv_DestController.DisplayMember = "Hostname"
        ComboBoxAdv_SrcController.DisplayMember = "Hostname"
        ComboBoxAdv_DestController.ValueMember = "FilerID"
        ComboBoxAdv_SrcController.ValueMember = "FilerID"

        ' Volume views are separate for the same reason as the controller views, and their filters
        ' follow the chosen controller on each side.
        Me.srcVolDV = New DataView(Me.FilerDS.FlexVol)
        Me.destVolDV = New DataView(Me.FilerDS.FlexVol)
        Me.srcQtDV = New DataView(Me.FilerDS.Qtree)
        ComboBoxAdv_DestVolume.DataSource = destVolDV
        ComboBoxAdv_SrcVolume.DataSource = srcVolDV
        ComboBoxAdv_DestVolume.DisplayMember = "Name"
        ComboBoxAdv_SrcVolume.DisplayMember = "Name"
        ComboBoxAdv_SrcVolume.ValueMember = "FlexVolID"
        ComboBoxAdv_DestVolume.ValueMember = "FlexVolID"

        ' Do not preload volumes, wait for the user to select a Controller
        srcVolDV.RowFilter = "FilerID = -1"
        destVolDV.RowFilter = "FilerID = -1"

        ' Do not preload Qtrees, wait for the user to select a volume
        srcQtDV.RowFilter = "VolumeID = -1"
        ' The qtree combo is bound after its filter is set, so it starts with an empty list.
        ComboBoxAdv_SrcQtree.DataSource = srcQtDV
        ComboBoxAdv_SrcQtree.DisplayMember = "Name"
        ComboBoxAdv_SrcQtree.ValueMember = "QtreeID"

        ' The grid auto-generates columns from the SnapMirror table, so every name used below must
        ' match a column there or this setup fails.
        Me.DataGridView1.DataSource = Me.FilerDS.SnapMirror
        Me.DataGridView1.Columns.Item("SrcFilerID").Visible = False
        Me.DataGridView1.Columns.Item("SrcVolumeID").Visible = False
        Me.DataGridView1.Columns.Item("SrcQtreeID").Visible = False
        Me.DataGridView1.Columns.Item("DestFilerID").Visible = False
        Me.DataGridView1.Columns.Item("DestVolumeID").Visible = False
        Me.DataGridView1.Columns.Item("DestQtree").Visible = False
        Me.DataGridView1.Columns.Item("SchedMinutes").Visible = False
        Me.DataGridView1.Columns.Item("SchedHours").Visible = False
        Me.DataGridView1.Columns.Item("SchedDOW").Visible = False
        Me.DataGridView1.Columns.Item("SchedDOM").Visible = False
        Me.DataGridView1.Columns.Item("outstanding").Visible = False
        Me.DataGridView1.Columns.Item("Sync").Visible = False
        Me.DataGridView1.Columns.Item("wsize").Visible = False
        Me.DataGridView1.Columns.Item("Throttle").Visible = False

        'Expanded Column settings
        Me.DataGridView1.Columns.Item("expSrcPath").HeaderText = "Source Path"
        ' Both path columns use Fill, so they share whatever width the Options and Schedule
        ' columns leave.
        Me.DataGridView1.Columns.Item("expSrcPath").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridView1.Columns.Item("expSrcPath").DisplayIndex = 0

        Me.DataGridView1.Columns.Item("expDestPath").HeaderText = "Destination Path"
        Me.DataGridView1.Columns.Item("expDestPath").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridView1.Columns.Item("expDestPath").DisplayIndex = 1

        Me.DataGridView1.Columns.Item("Options").HeaderText = "Options"
        Me.DataGridView1.Columns.Item("Options").DisplayIndex = 3
        Me.DataGridView1.Columns.Item("Options").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

        Me.DataGridView1.Columns.Item("expSchedule").HeaderText = "Schedule"
        Me.DataGridView1.Columns.Item("expSchedule").DisplayIndex = 6
        Me.DataGridView1.Columns.Item("expSchedule").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

        ' SnapMirrorID is moved last and hidden but not removed, because the double-click handler
        ' and Button_Delete_Click read it from Cells("SnapMirrorID").
        Me.DataGridView1.Columns.Item("SnapMirrorID").DisplayIndex = Me.FilerDS.SnapMirror.Columns.Count - 1
        Me.DataGridView1.Columns.Item("SnapMirrorID").MinimumWidth = 2
        Me.DataGridView1.Columns.Item("SnapMirrorID").Width = 2
        Me.DataGridView1.Columns.Item("SnapMirrorID").Visible = False

        ' Called directly because CheckStateChanged does not fire for the initial state; with Sync
        ' unchecked the Outstanding label and box start disabled.
        Me.CheckBoxAdv_SyncSnapMirror_CheckStateChanged(Me, Nothing)
        ' From here on, RowChanged on the SnapMirror table reaches this control.
        mySnapMirrorTable = FilerDS.SnapMirror

        ' Combo handlers wait for this event so that loading project data does not trigger the
        ' cascading resets and UpdateMe calls.
        AddHandler project.InitializationComplete, New SDSProject.InitializationCompleteEventHandler(AddressOf ProjectInitDone)

    End Sub

    ''' <summary>
    ''' Sets the Save mode from the current fields. It first assumes SAVE_Adding for a new record or
    ''' SAVE_Disabled for an edit, then upgrades to SAVE_Enabled or SAVE_Editing when the selection
    ''' forms an accepted shape. Button_Save_Click relies on the Enabled flag that results. For
    ''' example, editing record 5 with source qtree "q1" and an empty destination qtree gives
    ''' SAVE_Editing.
    ''' </summary>
    Public Sub UpdateMe()

        ASPEN_Util.UpdateSaveButton(Me.Button_Save, IIf(Me.currentRecordID < 0, ASPEN_Util.SaveMode.SAVE_Adding, ASPEN_Util.SaveMode.SAVE_Disabled), "")
        ' The three accepted shapes are a source qtree with no destination qtree name, no source
        ' qtree and no Non-Qtree with a destination qtree name, and Non-Qtree with no destination
        ' qtree name.
        If (SrcVolume <> "") AndAlso (DestVolume <> "") AndAlso (SrcController <> "") AndAlso (DestVolume <> "") Then
            If (SrcQtree <> "") AndAlso (DestQtree = "") Then
                ASPEN_Util.UpdateSaveButton(Me.Button_Save, IIf(Me.currentRecordID < 0, ASPEN_Util.SaveMode.SAVE_Enabled, ASPEN_Util.SaveMode.SAVE_Editing), "")
                Return
            ElseIf (SrcQtree = "") AndAlso (CheckBox_NonQtree.Checked = False) AndAlso (DestQtree <> "") Then
                ASPEN_Util.UpdateSaveButton(Me.Button_Save, IIf(Me.currentRecordID < 0, ASPEN_Util.SaveMode.SAVE_Enabled, ASPEN_Util.SaveMode.SAVE_Editing), "")
                Return
            ElseIf (CheckBox_NonQtree.Checked = True) AndAlso (DestQtree = "") Then
                ASPEN_Util.UpdateSaveButton(Me.Button_Save, IIf(Me.currentRecordID < 0, ASPEN_Util.SaveMode.SAVE_Enabled, ASPEN_Util.SaveMode.SAVE_Editing), "")
                Return
            End If
        End If

        ' With either volume missing Save is disabled and the aggregate check below is
        ' skipped, since that check needs both volume rows.
        If (SrcVolume = "") Or (DestVolume = "") Then
            ASPEN_Util.UpdateSaveButton(Me.Button_Save, ASPEN_Util.SaveMode.SAVE_Disabled, "")
            Return
        End If


        'Do not allow create snapmirror from aggregate 32-bit to 64-bit and vice versa
        If DestQtree = "" Then
            ' Reached with both volumes chosen and no destination qtree, which after the branches
            ' above means neither a source qtree nor Non-Qtree is set, so the pair is whole volume
            ' to whole volume.
            Dim sv As FilerDataSet.FlexVolRow = FilerDS.FlexVol.FindByFlexVolID(ComboBoxAdv_SrcVolume.SelectedValue)
            Dim dv As FilerDataSet.FlexVolRow = FilerDS.FlexVol.FindByFlexVolID(ComboBoxAdv_DestVolume.SelectedValue)
            Dim compat As Object
            ' An AggrType of 1 maps to BIT32; any other value maps to BIT64.
            Dim SrcAggrType As Object = IIf(sv.AggregateRow.AggrType = 1, CommonMath.AggregateType.BIT32 _
                                            , CommonMath.AggregateType.BIT64)
            Dim DestAggrType As Object = IIf(dv.AggregateRow.AggrType = 1, CommonMath.AggregateType.BIT32 _
                                            , CommonMath.AggregateType.BIT64)

            ' The compatibility object takes both filers' ONTAPVersion and both aggregate types;
            ' when it reports no defined rule, the Else branch falls back to comparing the raw
            ' AggrType values.
            compat = New CommonMath.SnapMirrorCompatibility(sv.FilerRow.ONTAPVersion, SrcAggrType _
                                                                                        , dv.FilerRow.ONTAPVersion, DestAggrType)

            If compat.isDefined Then
                If (compat.IsCompatible = False) Then
                    Dim sstring, dstring, sdname, ddname As Object
                    ' The format puts the bit label first, giving "32-Bit on " followed by the
                    ' version; sdname then wraps it as volume [aggregate (that text)].
                    sstring = String.Format("{1} on {0}", sv.FilerRow.ONTAPVersion, IIf(SrcAggrType = CommonMath.AggregateType.BIT32, "32-Bit", "64-Bit"))
                    dstring = String.Format("{1} on {0}", dv.FilerRow.ONTAPVersion, IIf(DestAggrType = CommonMath.AggregateType.BIT32, "32-Bit", "64-Bit"))
                    sdname = String.Format("{0} [{1} ({2})]", sv.Name, sv.AggregateRow.Name, sstring)
                    ddname = String.Format("{0} [{1} ({2})]", dv.Name, dv.AggregateRow.Name, dstring)
                    MsgBox(String.Format("You cannot create snapmirror between different types of aggregate - {0} and {1}!", sdname, ddname))
                    ' Both volumes are cleared so the rejected pair cannot be saved; the user must
                    ' pick again.
                    Me.SrcVolume = ""
                    Me.DestVolume = ""
                    ASPEN_Util.UpdateSaveButton(Me.Button_Save, ASPEN_Util.SaveMode.SAVE_Disabled, "")
                End If
            Else
                ' In this fallback branch a mismatch only shows a warning and leaves both volumes
                ' selected.
                If sv.AggregateRow.AggrType <> dv.AggregateRow.AggrType Then
                    MsgBox("You can only create snapmirror between same type of aggregate in this version of ONTAP!")
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Loads a saved row into the form for editing. The order matters: each controller is set
    ''' before its volume because the volume setters search inside the selected controller, and a
    ''' controller change runs handlers that reset volume, qtree and the destination qtree text. So
    ''' DestQtree is written after DestController, and SrcQtree after SrcVolume. currentRecordID is
    ''' set early so UpdateMe calls fired by those handlers already see edit mode.
    ''' </summary>
    Public Sub Populate(ByVal SnapMirrorRow As FilerDataSet.SnapMirrorRow)

        Try
            ' Clearing both controllers first makes the assignments below register as changes even
            ' when a controller matches the old selection.
            ComboBoxAdv_SrcController.SelectedIndex = -1
            ComboBoxAdv_DestController.SelectedIndex = -1
            currentRecordID = SnapMirrorRow.SnapMirrorID
            DestController = FilerDS.Filer.FindByFilerID(SnapMirrorRow.DestFilerID).Hostname
            DestVolume = FilerDS.FlexVol.FindByFlexVolID(SnapMirrorRow.DestVolumeID).Name
            ' An empty DestQtree is not written; the box keeps the empty value the DestController
            ' handler set when the handlers are attached.
            If (SnapMirrorRow.DestQtree <> "") Then DestQtree = SnapMirrorRow.DestQtree
            SrcController = FilerDS.Filer.FindByFilerID(SnapMirrorRow.SrcFilerID).Hostname
            SrcVolume = FilerDS.FlexVol.FindByFlexVolID(SnapMirrorRow.SrcVolumeID).Name
            ' SrcQtreeID 0 or more is a real QtreeID, -2 is stored when Non-Qtree is checked, and
            ' any other value means no source qtree.
            If (SnapMirrorRow.SrcQtreeID >= 0) Then
                SrcQtree = FilerDS.Qtree.FindByQtreeID(SnapMirrorRow.SrcQtreeID).Name
                CheckBox_NonQtree.Checked = False
            ElseIf (SnapMirrorRow.SrcQtreeID = -2) Then
                CheckBox_NonQtree.Checked = True
            Else
                CheckBox_NonQtree.Checked = False
            End If
            CheckBoxAdv_SyncSnapMirror.Checked = SnapMirrorRow.Sync
            ' A negative Throttle is shown as a blank box.
            If SnapMirrorRow.Throttle >= 0 Then
                Throttle = SnapMirrorRow.Throttle
            Else
                Throttle = ""
            End If
            If (SnapMirrorRow.wsize <> "") Then
                WindowSize = SnapMirrorRow.wsize
            Else
                WindowSize = ""
            End If
            If SnapMirrorRow.outstanding <> "" Then
                Outstanding = SnapMirrorRow.outstanding
            Else
                Outstanding = ""
            End If
            CheckBoxAdv_SyncSnapMirror.Checked = SnapMirrorRow.Sync

            ' Empty schedule fields were stored as "-" and come back as "-", which ValidateTextBox
            ' accepts.
            SchedHour = SnapMirrorRow.SchedHours
            SchedMinute = SnapMirrorRow.SchedMinutes
            SchedDOW = SnapMirrorRow.SchedDOW
            SchedDOM = SnapMirrorRow.SchedDOM

        Catch e As Exception
            MsgBox("The system cannot retrieve the data. Please try again. If the problem persists, please contact Synergy support team.", , "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Writes the form into the dataset. A new record becomes a qtree mirror through
    ''' helper.CreateQSM when a destination qtree is named, or a volume mirror through
    ''' helper.CreateVSM otherwise. An edited record keeps its linked destination Qtree row in step
    ''' with the form before its own fields are rewritten. Both paths then share the options and
    ''' schedule code. Any duplicate name sets an ErrorProvider message and returns before the row
    ''' is touched.
    ''' </summary>
    Private Sub MakeDataRows()

        ' Both lookups expect a volume to be selected on each side; SelectedValue is the
        ' FlexVolID.
        Dim sVol As FilerDataSet.FlexVolRow = FilerDS.FlexVol.FindByFlexVolID(ComboBoxAdv_SrcVolume.SelectedValue)
        Dim dVol As FilerDataSet.FlexVolRow = FilerDS.FlexVol.FindByFlexVolID(ComboBoxAdv_DestVolume.SelectedValue)
        Dim srcQtreeID As Long
        Dim destQtreeRows As FilerDataSet.QtreeRow()

        ' Same encoding Populate reads back: -2 for Non-Qtree, the selected QtreeID when a source
        ' qtree is named, else -1.
        If CheckBox_NonQtree.Checked = True Then
            srcQtreeID = -2
        ElseIf (SrcQtree <> "") Then
            srcQtreeID = ComboBoxAdv_SrcQtree.SelectedValue
        Else
            srcQtreeID = -1
        End If

        'Make the necessary data rows

        'For new relationships 
        Dim cRow As FilerDataSet.SnapMirrorRow
        If Me.currentRecordID < 0 Then
            'Handle the case of VSM or QSM creation
            If DestQtree <> "" Then
                ' For a new qtree mirror, any Qtree row with the same name on the destination
                ' filer counts as a duplicate.
                If FilerDS.Qtree.Select("Name = '" & DestQtree.Replace("'", "''") & "' and FilerId = " & dVol.FilerID).Length > 0 Then
                    Me.ErrorProvider1.SetError(TextBox_DestQtree, "Duplicate QTree name")
                    Return
                End If

                ' A null row from helper aborts without a message here; BeginEdit makes the field
                ' writes below land together at EndEdit.
                cRow = helper.CreateQSM(sVol, srcQtreeID, dVol, DestQtree)
                If (cRow Is Nothing) Then
                    Return
                Else
                    cRow.BeginEdit()
                End If
            Else
                cRow = helper.CreateVSM(sVol, dVol)
                If (cRow Is Nothing) Then
                    'CreateVSM return a null row if snapmirror creation fails
                    Return
                End If
                cRow.BeginEdit()

            End If

            'For modifying an existing relationship
        Else

            ' The destination qtree of a relationship is the Qtree row whose SnapMirrorId equals
            ' the relationship's ID.
            cRow = FilerDS.SnapMirror.FindBySnapMirrorID(Me.currentRecordID)
            destQtreeRows = FilerDS.Qtree.Select("SnapMirrorId = " & cRow.SnapMirrorID)
            ' Four cases follow: a renamed linked qtree is checked for collision and then renamed
            ' and moved to the chosen volume; a cleared name deletes it; an unchanged name on a
            ' new volume moves it; with no linked row, a new name creates a linked Qtree row.
            If destQtreeRows.Length > 0 Then
                'Check If the user renamed
                If destQtreeRows(0).Name <> Me.DestQtree Then
                    'Check to see whether the new name already exists
                    If Me.DestQtree.Length > 0 AndAlso helper.CheckForNameCollision(dVol.FlexVolID, NodeType.QUOTAGROUP, Me.DestQtree, NodeType.QTREE, -1) Then
                        Me.ErrorProvider1.SetError(TextBox_DestQtree, "Duplicate QTree name")
                        Return
                    End If

                    ' If they did, and they cleared the name out, delete the row
                    If Me.DestQtree.Length = 0 Then
                        destQtreeRows(0).Delete()
                    Else
                        destQtreeRows(0).BeginEdit()
                        destQtreeRows(0).Name = Me.DestQtree
                        destQtreeRows(0).FilerID = dVol.FilerID
                        destQtreeRows(0).VolumeID = dVol.FlexVolID
                        destQtreeRows(0).EndEdit()
                    End If
                    ' AcceptChanges commits the Qtree edits at once, so a deleted row is removed
                    ' from the table rather than left marked Deleted.
                    Me.FilerDS.Qtree.AcceptChanges()
                ElseIf destQtreeRows(0).VolumeID <> dVol.FlexVolID Then
                    destQtreeRows(0).FilerID = dVol.FilerID
                    destQtreeRows(0).VolumeID = dVol.FlexVolID
                End If
            ElseIf (Me.DestQtree.Length > 0) Then
                'Check to see whether the new name already exists
                If helper.CheckForNameCollision(dVol.FlexVolID, NodeType.QUOTAGROUP, Me.DestQtree, NodeType.QTREE, -1) Then
                    Me.ErrorProvider1.SetError(TextBox_DestQtree, "Duplicate QTree name")
                    Return
                End If

                Dim newq As FilerDataSet.QtreeRow
                newq = Me.FilerDS.Qtree.NewQtreeRow
                newq.Name = Me.DestQtree
                newq.FilerID = dVol.FilerID
                newq.VolumeID = dVol.FlexVolID
                newq.SnapMirrorId = cRow.SnapMirrorID
                Me.FilerDS.Qtree.AddQtreeRow(newq)
                Me.FilerDS.Qtree.AcceptChanges()
            End If

            'Modify an existing relationship
            cRow.BeginEdit()

            ' The IDs come straight from the combo values, since ValueMember is FilerID or
            ' FlexVolID.
            cRow.SrcFilerID = ComboBoxAdv_SrcController.SelectedValue
            cRow.SrcVolumeID = ComboBoxAdv_SrcVolume.SelectedValue

            If CheckBox_NonQtree.Checked = True Then
                cRow.SrcQtreeID = -2
            ElseIf (SrcQtree <> "") Then
                cRow.SrcQtreeID = ComboBoxAdv_SrcQtree.SelectedValue
            Else
                cRow.SrcQtreeID = -1
            End If

            cRow.DestFilerID = ComboBoxAdv_DestController.SelectedValue
            cRow.DestVolumeID = ComboBoxAdv_DestVolume.SelectedValue
            If DestQtree <> "" Then
                cRow.DestQtree = DestQtree
            Else
                cRow.DestQtree = ""
            End If


        End If

        ' Each filled option appends name=value and a space, with a comma before every option
        ' after the first. Outstanding 3, throttle 100 and wsize 65536 give "outstanding=3
        ' ,kbs=100 ,wsize=65536 ".
        Dim Outstr As String = ""
        If (Outstanding <> "") Then
            Outstr &= IIf(Outstr <> "", ",", "") & "outstanding=" & Outstanding & " "
            cRow.outstanding = Outstanding
        Else
            cRow.outstanding = ""
        End If
        If (Throttle <> "") Then
            Outstr &= IIf(Outstr <> "", ",", "") & "kbs=" & Throttle & " "
            cRow.Throttle = Throttle
        Else
            cRow.Throttle = -1
        End If
        ' wsize
        If (WindowSize <> "") Then
            Outstr &= IIf(Outstr <> "", ",", "") & "wsize=" & WindowSize & " "
            cRow.wsize = WindowSize
        Else
            cRow.wsize = ""
        End If
        cRow.Options = Outstr

        'schedule
        If SchedMinute = "" Then
            ' An empty schedule box is stored as "-". Minute "30" with an empty hour gives
            ' SchedMinutes "30" and SchedHours "-".
            cRow.SchedMinutes = "-"
        Else
            cRow.SchedMinutes = SchedMinute
        End If
        If SchedHour = "" Then
            cRow.SchedHours = "-"
        Else
            cRow.SchedHours = SchedHour
        End If
        If SchedDOW = "" Then
            cRow.SchedDOW = "-"
        Else
            cRow.SchedDOW = SchedDOW
        End If
        If SchedDOM = "" Then
            cRow.SchedDOM = "-"
        Else
            cRow.SchedDOM = SchedDOM
        End If

        cRow.Sync = CheckBoxAdv_SyncSnapMirror.Checked

        ' EndEdit commits the row and raises RowChanged, which in edit mode copies DestQtree back
        ' into the box; UpdateMe then recomputes the Save mode and ErrorProvider1 is cleared.
        cRow.EndEdit()
        UpdateMe()
        ErrorProvider1.Clear()
    End Sub

    ''' <summary>
    ''' Does nothing when no controller is chosen. Otherwise it clears the source volume and qtree
    ''' and limits volumes to the chosen filer, so FilerID 7 gives the filter "FilerID = 7".
    ''' </summary>
    Private Sub ComboBox_SrcController_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If (Me.ComboBoxAdv_SrcController.SelectedValue Is Nothing) Then Return
        Me.ComboBoxAdv_SrcVolume.SelectedIndex = -1
        Me.ComboBoxAdv_SrcQtree.SelectedIndex = -1
        Me.srcVolDV.RowFilter = "FilerID = " & Me.ComboBoxAdv_SrcController.SelectedValue

        UpdateMe()

    End Sub

    Private Sub ComboBox_SrcVolume_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If (Me.ComboBoxAdv_SrcVolume.SelectedValue Is Nothing) Then Return

        ' Qtrees already tied to a SnapVault or SnapMirror are hidden; IsNull turns a missing ID
        ' into -1, so only unlinked qtrees pass. VolumeID 12 gives "VolumeID = 12 And ..." with
        ' those two tests.
        Me.srcQtDV.RowFilter = "VolumeID = " & ComboBoxAdv_SrcVolume.SelectedValue & " And IsNull(SnapVaultId,-1)=-1 And IsNull(SnapMirrorId,-1)=-1"
        Me.ComboBoxAdv_SrcQtree.SelectedIndex = -1

        UpdateMe()

    End Sub

    ''' <summary>
    ''' The destination side has no qtree list to refresh, because its qtree is typed.
    ''' </summary>
    Private Sub ComboBox_DestVolume_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If (Me.ComboBoxAdv_DestVolume.SelectedValue Is Nothing) Then Return
        UpdateMe()
    End Sub

    Private Sub ComboBox_DestController_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If (Me.ComboBoxAdv_DestController.SelectedValue Is Nothing) Then Return
        ' A new destination controller filters the volumes to it and clears both the volume and
        ' the typed qtree name.
        Me.destVolDV.RowFilter = "FilerID = " & Me.ComboBoxAdv_DestController.SelectedValue
        Me.ComboBoxAdv_DestVolume.SelectedIndex = -1
        DestQtree = ""
        UpdateMe()

    End Sub

    Private Sub ComboBox_SrcQtree_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        UpdateMe()
    End Sub

    Private Sub TextBox_DestQtree_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_DestQtree.TextChanged
        UpdateMe()
    End Sub

    ''' <summary>
    ''' Resets the form to adding mode: currentRecordID goes back to -1 so the next Save creates a
    ''' new relationship, and Save is set straight to SAVE_Enabled rather than through UpdateMe.
    ''' </summary>
    Private Sub Button_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Clear.Click
        SrcQtree = ""
        SrcController = ""
        SrcVolume = ""
        DestController = ""
        DestVolume = ""
        DestQtree = ""
        Throttle = ""
        SrcVolume = ""
        Outstanding = ""
        WindowSize = ""
        SchedMinute = ""
        SchedHour = ""
        SchedDOM = ""
        SchedDOW = ""
        CheckBox_NonQtree.Checked = False
        CheckBoxAdv_SyncSnapMirror.Checked = False
        currentRecordID = -1
        ASPEN_Util.UpdateSaveButton(Me.Button_Save, ASPEN_Util.SaveMode.SAVE_Enabled, "")
    End Sub

    Private Sub Button_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Save.Click

        ' UpdateMe runs first so the button state reflects the current fields, including the
        ' aggregate check that may clear both volumes; nothing is written when the button ends up
        ' disabled.
        UpdateMe()
        If (Not Me.Button_Save.Enabled) Then Return
        If Throttle <> "" AndAlso Not IsNumeric(Throttle) Then Return

        MakeDataRows()
        RaiseEvent Updated(Me, Nothing)

    End Sub

    ''' <summary>
    ''' Despite its name this handles DoubleClick on the whole grid. With FullRowSelect, the first
    ''' selected row gives the SnapMirrorID, and a missing row is reported by the handler inside
    ''' Populate.
    ''' </summary>
    Private Sub DataGridView_Relationships_RowHeaderMouseDoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.DoubleClick

        Console.WriteLine("got dc")

        Dim dgv As DataGridView
        dgv = TryCast(sender, DataGridView)
        If dgv.SelectedRows.Count = 0 Then
            Return
        End If
        Dim idx As Long = dgv.SelectedRows(0).Cells("SnapMirrorID").Value
        Dim sn As FilerDataSet.SnapMirrorRow = FilerDS.SnapMirror.FindBySnapMirrorID(idx)
        Me.Populate(sn)

    End Sub

    ''' <summary>
    ''' Outstanding is enabled only while Synchronous is checked.
    ''' </summary>
    Private Sub CheckBoxAdv_SyncSnapMirror_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxAdv_SyncSnapMirror.CheckStateChanged
        Label_Outstanding.Enabled = CheckBoxAdv_SyncSnapMirror.Checked
        TextBox_Outstanding.Enabled = CheckBoxAdv_SyncSnapMirror.Checked
    End Sub

    Private Sub Button_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Delete.Click

        ' Nothing happens without a selection; the question shows how many rows will go, for
        ' example "delete the 2 SnapMirror relationship(s)".
        If Me.DataGridView1.SelectedRows.Count > 0 AndAlso _
           MsgBox("Are you sure you want to delete the " & Me.DataGridView1.SelectedRows.Count & " SnapMirror relationship(s)?", _
                  MsgBoxStyle.Question Or MsgBoxStyle.Critical Or MsgBoxStyle.YesNo, _
                  "Delete SnapMirror Relationship?") = MsgBoxResult.Yes Then

            Dim si As FilerDataSet.SnapMirrorRow
            For Each r As DataGridViewRow In Me.DataGridView1.SelectedRows
                Dim idx As Long = r.Cells("SnapMirrorID").Value

                ' Remove the destination qtree if necessary.
                Dim dVols() As FilerDataSet.QtreeRow = FilerDS.Qtree.Select("SnapMirrorId = " & idx)
                If dVols.Length > 0 Then
                    dVols(0).Delete()
                    Me.FilerDS.Qtree.AcceptChanges()
                End If

                si = Me.FilerDS.SnapMirror.FindBySnapMirrorID(idx)
                si.Delete()
            Next
            ' A single AcceptChanges after the loop turns all the marked SnapMirror rows into
            ' removals.
            Me.FilerDS.SnapMirror.AcceptChanges()
        End If

    End Sub

    ''' <summary>
    ''' Attaches the cascading handlers once the project has loaded, then runs both controller
    ''' handlers directly so the volume lists match whatever controllers are already selected.
    ''' </summary>
    Private Sub ProjectInitDone(ByVal sender As Object, ByVal e As System.EventArgs)

        AddHandler ComboBoxAdv_SrcController.SelectedIndexChanged, AddressOf ComboBox_SrcController_SelectedIndexChanged
        AddHandler ComboBoxAdv_DestController.SelectedIndexChanged, AddressOf ComboBox_DestController_SelectedIndexChanged

        AddHandler ComboBoxAdv_SrcVolume.SelectedIndexChanged, AddressOf ComboBox_SrcVolume_SelectedIndexChanged
        AddHandler ComboBoxAdv_DestVolume.SelectedIndexChanged, AddressOf ComboBox_DestVolume_SelectedIndexChanged
        AddHandler ComboBoxAdv_SrcQtree.SelectedIndexChanged, AddressOf ComboBox_SrcQtree_SelectedIndexChanged

        ComboBox_SrcController_SelectedIndexChanged(Me, Nothing)
        ComboBox_DestController_SelectedIndexChanged(Me, Nothing)
    End Sub

    Private Sub TextBox_Minute_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Minute.MouseHover
        ToolTip1.SetToolTip(TextBox_Minute, "Which minutes in each hour to update on. Values are from 0 to 59.")
    End Sub

    Private Sub TextBox_Hour_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Hour.MouseHover
        ToolTip1.SetToolTip(TextBox_Hour, "Which hours in the day to update on. Values are from 0 to 23.")
    End Sub

    Private Sub TextBox_DayMonth_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_DayMonth.MouseHover
        ToolTip1.SetToolTip(TextBox_DayMonth, "Which days in the month to update on. Values are from 1 to 31.")
    End Sub

    Private Sub TextBox_DayWeek_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_DayWeek.MouseHover
        ToolTip1.SetToolTip(TextBox_DayWeek, "Which days in the week to update on. Values are from 0 (Sunday) to 6 (Saturday). ")
    End Sub

    Private Sub TextBox_KBS_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_KBS.TextChanged
        ' An empty box clears the error; any non-numeric text marks it, and Save refuses such
        ' text.
        If Throttle <> "" AndAlso Not IsNumeric(Throttle) Then
            ErrorProvider1.SetError(TextBox_KBS, "Not a valid number")
        Else
            ErrorProvider1.SetError(TextBox_KBS, "")
        End If
    End Sub

    ''' <summary>
    ''' Detaches the handlers ProjectInitDone attached, so the next InitializationComplete does not
    ''' attach them a second time and make each change run twice.
    ''' </summary>
    Protected Overrides Sub ProjectClosedHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.ProjectClosedHandler(sender, e)

        RemoveHandler ComboBoxAdv_SrcController.SelectedIndexChanged, AddressOf ComboBox_SrcController_SelectedIndexChanged
        RemoveHandler ComboBoxAdv_DestController.SelectedIndexChanged, AddressOf ComboBox_DestController_SelectedIndexChanged

        RemoveHandler ComboBoxAdv_SrcVolume.SelectedIndexChanged, AddressOf ComboBox_SrcVolume_SelectedIndexChanged
        RemoveHandler ComboBoxAdv_DestVolume.SelectedIndexChanged, AddressOf ComboBox_DestVolume_SelectedIndexChanged
        RemoveHandler ComboBoxAdv_SrcQtree.SelectedIndexChanged, AddressOf ComboBox_SrcQtree_SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Non-Qtree and a named source qtree exclude each other in UpdateMe and MakeDataRows, so
    ''' checking it clears and locks the qtree combo.
    ''' </summary>
    Private Sub NonQtree_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_NonQtree.CheckedChanged
        If CheckBox_NonQtree.Checked Then
            SrcQtree = ""
            ComboBoxAdv_SrcQtree.Enabled = False
        Else
            ComboBoxAdv_SrcQtree.Enabled = True
        End If
        UpdateMe()

    End Sub

    ''' <summary>
    ''' Checks hour, minute, day of month and day of week in that order and stops at the first
    ''' failure, which has already shown a message and focused its box.
    ''' </summary>
    Private Function IsSheduleValid() As Boolean

        If ValidateTextBox(TextBox_Hour) = False Then Return False
        If ValidateTextBox(TextBox_Minute) = False Then Return False
        If ValidateTextBox(TextBox_DayMonth) = False Then Return False
        If ValidateTextBox(TextBox_DayWeek) = False Then Return False

        Return True
    End Function

    ''' <summary>
    ''' Empty and "-" pass. Other text must be numeric with no dot, then lie in the box's range:
    ''' hour 0 to 23, minute 0 to 59, day of month 1 to 31, day of week 0 to 6. Hour "24" fails the
    ''' range, "5.0" fails on the dot, and minute "-3" passes IsNumeric but fails the range.
    ''' </summary>
    Private Function ValidateTextBox(ByVal txtBox As TextBox) As Boolean

        If txtBox.Text <> "" AndAlso txtBox.Text <> "-" Then
            If Not IsNumeric(txtBox.Text) Or txtBox.Text.Contains(".") Then
                MsgBox("Please enter numeric value", , "Invalid value")
                txtBox.Select()
                Return False
            Else
                If txtBox Is TextBox_Hour Then
                    If txtBox.Text <> "" AndAlso txtBox.Text <> "-" Then
                        If CInt(txtBox.Text) < 0 Or CInt(txtBox.Text) > 23 Then
                            MsgBox("Please enter value (0 to 23)", , "Invalid Hour")
                            txtBox.Select()
                            Return False
                        End If
                    End If
                ElseIf txtBox Is TextBox_Minute Then
                    If CInt(txtBox.Text) < 0 Or CInt(txtBox.Text) > 59 Then
                        MsgBox("Please enter value (0 to 59)", , "Invalid Minute")
                        txtBox.Select()
                        Return False
                    End If
                ElseIf txtBox Is TextBox_DayMonth Then
                    If CInt(txtBox.Text) < 1 Or CInt(txtBox.Text) > 31 Then
                        MsgBox("Please enter value (1 to 31)", , "Invalid Day of Month")
                        txtBox.Select()
                        Return False
                    End If
                ElseIf txtBox Is TextBox_DayWeek Then
                    If CInt(txtBox.Text) < 0 Or CInt(txtBox.Text) > 6 Then
                        MsgBox("Please enter value (0 to 6)", , "Invalid Day of Week")
                        txtBox.Select()
                        Return False
                    End If
                End If
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' When a SnapMirror row is changed while the form is editing, that row's DestQtree is copied
    ''' into the box; added rows are ignored.
    ''' </summary>
    Private Sub mySnapMirrorTable_RowChanged(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs) Handles mySnapMirrorTable.RowChanged

        If e.Action = DataRowAction.Change AndAlso Me.currentRecordID > -1 Then
            Dim row = CType(e.Row, FilerDataSet.SnapMirrorRow)
            DestQtree = row.DestQtree
        End If

    End Sub

End Class
