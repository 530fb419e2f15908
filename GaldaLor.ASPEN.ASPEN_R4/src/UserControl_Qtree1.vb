Option Strict Off
Option Explicit On

Imports System.ComponentModel

''' <summary>
''' Edit panel for one Qtree row in the shared FilerDS dataset; its field setters fire the change
''' handlers below, and each handler calls UpdateMe so the Save button caption and the
''' duplicate-name error stay in step with the inputs.
''' </summary>
Public Class UserControl_Qtree1
    Inherits System.Windows.Forms.UserControl
    Private SaveButtonMode As ASPEN_Utils.ASPEN_Util.SaveMode

    ''' <summary>
    ''' -1 means the panel holds a new record with no row yet; a value of 0 or more is the QtreeID
    ''' of the row being edited, and MakeDataRows and UpdateMe branch on this sign.
    ''' </summary>
    Public CurrentRecordID As Long = -1
    ''' <summary>
    ''' Filtered view over the FlexVol table that feeds the Volume list, so narrowing it to one
    ''' controller never changes the table itself.
    ''' </summary>
    Private dvVolumes As DataView
    Private myQrow As ASPEN_Utils.FilerDataSet.QtreeRow

    <Description("Name of the qtree"), _
Category("GaldaLor")> _
    Public Property QtreeName() As String
        Get
            Return TextBox_QtreeName.Text
        End Get
        Set(ByVal Value As String)
            TextBox_QtreeName.Text = Value
        End Set
    End Property

    <Description("Name of the volume the qtree is contained within"), _
    Category("GaldaLor")> _
    Public Property Volume() As String
        Get
            ' Reads the "Name" column of the selected volume row rather than the combo's display
            ' text.
            Return ASPEN_Utils.ASPEN_Util.GetComboBoxValue(Me.ComboBox_Volume, "Name")
        End Get
        Set(ByVal Value As String)
            ASPEN_Utils.ASPEN_Util.SetComboBoxValue(Me.ComboBox_Volume, Value)
        End Set
    End Property

    Public Property Controller() As String
        Get
            Return ASPEN_Utils.ASPEN_Util.GetComboBoxValue(Me.ComboBox_Controller, "Hostname")
        End Get
        Set(ByVal Value As String)
            ASPEN_Utils.ASPEN_Util.SetComboBoxValue(Me.ComboBox_Controller, Value)
        End Set
    End Property

    Public Property SecurityStyle() As String
        Get
            Return ASPEN_Utils.ASPEN_Util.GetComboBoxValue(Me.ComboBox_SecurityStyle, Nothing)
        End Get
        Set(ByVal Value As String)
            ASPEN_Utils.ASPEN_Util.SetComboBoxValue(Me.ComboBox_SecurityStyle, Value)
        End Set
    End Property

    Public Property QuotaUnit() As String
        Get
            Return ASPEN_Utils.ASPEN_Util.GetComboBoxValue(Me.ComboBox_QuotaUnit, Nothing)
        End Get
        Set(ByVal Value As String)
            ASPEN_Utils.ASPEN_Util.SetComboBoxValue(Me.ComboBox_QuotaUnit, Value)
        End Set
    End Property

    Public Property QuotaValue() As Long
        Get
            ' The spin box allows 0 to 16000 with no decimals, so the conversion yields a whole
            ' number in that range.
            Return System.Convert.ToInt64(Me.NumericUpDown_QuotaValue.Value)
        End Get
        Set(ByVal Value As Long)
            ' NumericUpDown throws if the value is outside 0 to 16000, so a stored quota beyond
            ' that range fails here during Populate.
            Me.NumericUpDown_QuotaValue.Value = Value
        End Set
    End Property

    Private Sub TextBox_QtreeName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_QtreeName.TextChanged

        UpdateMe()

    End Sub

    Private Sub ComboBox_Volume_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Volume.SelectedIndexChanged

        UpdateMe()

    End Sub

    Private Sub ComboBox_Controller_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Controller.SelectedIndexChanged

        Dim sController As String = Controller
        ' Narrows the Volume list to the chosen controller's volumes, e.g. a hostname resolving to
        ' filer ID 3 gives the filter "FilerID = 3".
        dvVolumes.RowFilter = "FilerID = " & ASPEN_Utils.DBHelper.GetFilerIDbyHostname(sController)
        ' Drops the old volume selection so a volume from the previous controller cannot stay
        ' selected under the new one.
        ComboBox_Volume.SelectedItem = Nothing

    End Sub

    Private Sub ComboBox_SecurityStyle_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox_SecurityStyle.SelectedIndexChanged

        UpdateMe()

    End Sub

    Private Sub NumericUpDown_QuotaValue_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown_QuotaValue.ValueChanged

        UpdateMe()

    End Sub

    Private Sub ComboBox_VolumeUnit_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox_QuotaUnit.SelectedIndexChanged

        UpdateMe()

    End Sub

    Private Sub Button_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Clear.Click

        Me.CurrentRecordID = -1
        Me.Controller = ""
        Me.Volume = ""
        Me.QtreeName = ""
        Me.SecurityStyle = ""
        Me.QuotaValue = 0
        Me.QuotaUnit = "GB"

        ' The Clear mode is applied last, overriding whatever captions the setters above produced
        ' through their change handlers.
        SaveButtonMode = ASPEN_Utils.ASPEN_Util.SaveMode.Clear
        ASPEN_Utils.ASPEN_Util.UpdateSaveButton(Me.Button_Save, SaveButtonMode, "")

    End Sub

    Private Sub Button_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Save.Click

        ' The row is written before UpdateMe runs, so CurrentRecordID already holds the saved
        ' row's ID and UpdateMe then switches the button to Update mode.
        MakeDataRows()

        ASPEN_Utils.ASPEN_Util.UpdateSaveButton(Me.Button_Save, ASPEN_Utils.ASPEN_Util.SaveMode.Save, "")
        UpdateMe()

    End Sub


    Private Sub UserControl_Qtree_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter

    End Sub

    Private Sub UserControl_Qtree_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        dvVolumes = New DataView
        ' Needs to run before any Controller change, because the Controller handler writes to this
        ' view's RowFilter.
        dvVolumes.Table = ASPEN_Utils.ASPEN_Globals.FilerDS.FlexVol

        Me.ComboBox_Volume.DataSource = dvVolumes
        Me.ComboBox_Volume.DisplayMember = "Name"

        Me.ComboBox_Controller.DataSource = ASPEN_Utils.ASPEN_Globals.FilerDS.Filer
        Me.ComboBox_Controller.DisplayMember = "Hostname"
        ' Starts with no controller chosen, so the user must pick one before the volume list means
        ' anything.
        Me.ComboBox_Controller.SelectedItem = Nothing


    End Sub

    Private Sub MakeDataRows()

        Dim qDataRow As ASPEN_Utils.FilerDataSet.QtreeRow

        ' A negative ID creates a detached new row; otherwise the existing row is looked up and
        ' put into edit mode so all fields change together.
        If CurrentRecordID < 0 Then
            qDataRow = ASPEN_Utils.ASPEN_Globals.FilerDS.Qtree.NewQtreeRow
        Else
            qDataRow = ASPEN_Utils.ASPEN_Globals.FilerDS.Qtree.FindByQtreeID(CurrentRecordID)
            qDataRow.BeginEdit()
        End If
        qDataRow.Name = Me.QtreeName
        qDataRow.FilerID = ASPEN_Utils.DBHelper.GetFilerIDbyHostname(Me.Controller)
        ' The volume is resolved within the filer just assigned, so the same volume name on two
        ' controllers maps to different IDs.
        qDataRow.VolumeID = ASPEN_Utils.DBHelper.GetVolumeIDbyName(qDataRow.FilerID, Me.Volume)
        qDataRow.SecurityStyle = Me.SecurityStyle
        qDataRow.Quota = Me.QuotaValue
        qDataRow.QuotaUnit = Me.QuotaUnit

        If CurrentRecordID < 0 Then
            ASPEN_Utils.ASPEN_Globals.FilerDS.Qtree.AddQtreeRow(qDataRow)
        Else
            qDataRow.EndEdit()
            ' Marks the edited row as unchanged in the dataset right away; new rows only get added
            ' and keep their Added state.
            qDataRow.AcceptChanges()
        End If
        ' Storing the row's ID makes a later Save on this panel update the same row instead of
        ' adding a duplicate.
        Me.CurrentRecordID = qDataRow.QtreeID

    End Sub

    Public Sub Populate(ByVal qDataRow As ASPEN_Utils.FilerDataSet.QtreeRow)

        Me.CurrentRecordID = qDataRow.QtreeID
        Me.QtreeName = qDataRow.Name
        ' Controller is set before Volume because a controller change refilters the volume list
        ' and clears its selection.
        Me.Controller = ASPEN_Utils.DBHelper.GetHostnamebyFilerID(qDataRow.FilerID)
        Me.Volume = ASPEN_Utils.DBHelper.GetVolumeNamebyID(qDataRow.VolumeID)
        Me.SecurityStyle = qDataRow.SecurityStyle
        Me.QuotaValue = qDataRow.Quota
        Me.QuotaUnit = qDataRow.QuotaUnit

        ' Done after the setters, whose change handlers call UpdateMe, so a freshly loaded record
        ' starts with Save disabled.
        Me.Button_Save.Enabled = False
        ASPEN_Utils.ASPEN_Util.UpdateSaveButton(Me.Button_Save, ASPEN_Utils.ASPEN_Util.SaveMode.Save, "")

    End Sub

    Public Sub UpdateMe()

        ' Sets the default caption from the record's state before the checks below can replace it.
        If CurrentRecordID >= 0 Then
            ASPEN_Utils.ASPEN_Util.UpdateSaveButton(Me.Button_Save, ASPEN_Utils.ASPEN_Util.SaveMode.Update, "")
        Else
            ASPEN_Utils.ASPEN_Util.UpdateSaveButton(Me.Button_Save, ASPEN_Utils.ASPEN_Util.SaveMode.Add, "")
        End If
        If Controller <> "" AndAlso Volume <> "" AndAlso QtreeName <> "" Then
            ' Resolves controller hostname to filer ID, then volume name within that filer, so the
            ' name check is scoped to one volume.
            Dim lVolumeID As Long = ASPEN_Utils.DBHelper.GetVolumeIDbyName(ASPEN_Utils.DBHelper.GetFilerIDbyHostname(Controller), Volume)
            Dim bDupeName As Boolean = ASPEN_Utils.DBHelper.CheckForNameCollision(lVolumeID, ASPEN_Utils.ASPEN_Globals.NodeType.Volume, QtreeName, ASPEN_Utils.ASPEN_Globals.NodeType.Qtree, CurrentRecordID)
            If bDupeName Then
                ErrorProvider1.SetError(TextBox_QtreeName, "Duplicate Qtree Name in Volume (" & Volume & ")")
                ' A duplicate sets Save mode for an existing record or Clear mode for a new one;
                ' IIf returns Object, which Option Strict Off lets convert to the mode type.
                ASPEN_Utils.ASPEN_Util.UpdateSaveButton(Button_Save, IIf(CurrentRecordID >= 0, ASPEN_Utils.ASPEN_Util.SaveMode.Save, ASPEN_Utils.ASPEN_Util.SaveMode.Clear), "")
            Else
                ErrorProvider1.SetError(TextBox_QtreeName, "")
            End If
        Else
            ErrorProvider1.SetError(TextBox_QtreeName, "")
        End If
        ' An empty name applies the same fallback as a duplicate, e.g. a new record with no name
        ' ends in Clear mode.
        If QtreeName = "" Then
            ASPEN_Utils.ASPEN_Util.UpdateSaveButton(Button_Save, IIf(CurrentRecordID >= 0, ASPEN_Utils.ASPEN_Util.SaveMode.Save, ASPEN_Utils.ASPEN_Util.SaveMode.Clear), "")
        End If
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

End Class
