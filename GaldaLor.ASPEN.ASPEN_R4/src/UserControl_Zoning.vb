Imports System.Windows.Forms
Imports CalreRix

''' <summary>
''' Edits the zones and zone sets held in the project's data set through two side-by-side forms, and
''' only one of them is enabled at a time. The Populate and PopulateAndAdd methods are called from
''' outside to pick a form, set currentZoneID and currentZoneSetID, and fill the fields. Each change
''' to a name or switch reruns a duplicate-name check, which sets the error icon and the Save button
''' mode. Save writes a new or edited row and raises Updated, and the zone tree's own Updated event
''' is relayed through the same event. SetProject must run first, because every lookup goes through
''' FilerDS and both switch combo boxes are bound to it.
''' </summary>
Public Class UserControl_Zoning
    Inherits GaldaLor.ASPEN.ASPEN_R4.SDSBaseUserControl


    ''' <summary>
    ''' Key of the zone being edited, where -1 means Save adds a new row. It is also excluded in the
    ''' duplicate check, so a zone never clashes with its own name.
    ''' </summary>
    Private currentZoneID As Long = -1
    ''' <summary>
    ''' Zone set being edited, or -1 to add one. While a zone is being added under a zone set, this
    ''' holds that parent's ID, and MakeDataRows copies it into the zone's ZoneSetID.
    ''' </summary>
    Private currentZoneSetID As Long = -1
    Private WithEvents myZoneTable As FilerDataSet.ZoneDataTable
    Private WithEvents myZoneSetTable As FilerDataSet.ZoneSetDataTable
    Private WithEvents myZoneMemberTable As FilerDataSet.ZoneMemberDataTable
    ''' <summary>
    ''' Raised after either Save and relayed from the zone tree, so listeners can refresh.
    ''' </summary>
    Public Event Updated(ByVal sender As Object, ByVal e As EventArgs)

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region "Properties"

    Public Property ZoneName() As String
        Get
            Return TextBox_ZoneName.Text
        End Get
        Set(ByVal Value As String)
            TextBox_ZoneName.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' Gives -1 when no switch is selected, and that -1 still goes into the duplicate filter in
    ''' UpdateMe.
    ''' </summary>
    Public ReadOnly Property SwitchID() As Long
        Get
            If ComboBoxAdv_ZoneSwitch.SelectedIndex <> -1 Then
                Return ComboBoxAdv_ZoneSwitch.SelectedValue
            End If
            Return -1
        End Get
    End Property

    ''' <summary>
    ''' Selects and reads the switch by its display Name rather than by its ID, which is how the
    ''' Populate methods pick a switch.
    ''' </summary>
    Public Property SwitchName() As String
        Get
            Return ASPEN_Util.GetComboBoxValue(ComboBoxAdv_ZoneSwitch, "Name")
        End Get
        Set(ByVal Value As String)
            ASPEN_Util.SetComboBoxValue(ComboBoxAdv_ZoneSwitch, Value)
        End Set
    End Property

    Public Property ZoneSetName() As String
        Get
            Return TextBox_ZoneSetName.Text
        End Get
        Set(ByVal Value As String)
            TextBox_ZoneSetName.Text = Value
        End Set
    End Property

    Public ReadOnly Property ZoneSetSwitchID() As Long
        Get
            If ComboBoxAdv_ZoneSetSwitch.SelectedIndex <> -1 Then
                Return ComboBoxAdv_ZoneSetSwitch.SelectedValue
            End If
            Return -1
        End Get
    End Property

    Public Property ZoneSetSwitchName() As String
        Get
            Return ASPEN_Util.GetComboBoxValue(ComboBoxAdv_ZoneSetSwitch, "Name")
        End Get
        Set(ByVal Value As String)
            ASPEN_Util.SetComboBoxValue(ComboBoxAdv_ZoneSetSwitch, Value)
        End Set
    End Property

#End Region

    ''' <summary>
    ''' The base call comes first so that FilerDS points at the new project's data before the tables
    ''' and switch list are read from it.
    ''' </summary>
    Public Overrides Sub SetProject(ByRef proj As SDSProject)
        MyBase.SetProject(proj)
        myZoneTable = FilerDS.Zone
        myZoneSetTable = FilerDS.ZoneSet
        myZoneMemberTable = FilerDS.ZoneMember

        ComboBoxAdv_ZoneSwitch.DataSource = FilerDS.FCSwitch
        ComboBoxAdv_ZoneSwitch.DisplayMember = "Name"
        ComboBoxAdv_ZoneSwitch.ValueMember = "SwitchID"

        ComboBoxAdv_ZoneSetSwitch.DataSource = FilerDS.FCSwitch
        ComboBoxAdv_ZoneSetSwitch.DisplayMember = "Name"
        ComboBoxAdv_ZoneSetSwitch.ValueMember = "SwitchID"

    End Sub

    ''' <summary>
    ''' Leaves both IDs untouched, so the next zone Save still targets whatever row or parent zone
    ''' set was last loaded.
    ''' </summary>
    Private Sub ClearZoneForm()
        TextBox_ZoneName.Text = ""
        ComboBoxAdv_ZoneSwitch.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Resets both IDs, so the next zone set Save adds a new row instead of editing one.
    ''' </summary>
    Private Sub ClearZoneSetForm()
        TextBox_ZoneSetName.Text = ""
        ComboBoxAdv_ZoneSetSwitch.SelectedIndex = -1
        currentZoneSetID = -1
        currentZoneID = -1
    End Sub

    ''' <summary>
    ''' The button is first set for add or edit and then downgraded if another zone on the same
    ''' switch has this name. Quotes are doubled so that names with apostrophes stay valid in the
    ''' Select expression. For example, editing zone 7 named A on switch 2 gives the filter "Name =
    ''' 'A' AND SwitchID = 2 AND ZoneID &lt;&gt; 7", which only matches a different zone.
    ''' </summary>
    Private Sub UpdateMe()

        ASPEN_Util.UpdateSaveButton(Button_Save, IIf(currentZoneID < 0, ASPEN_Util.SaveMode.SaveAdd, ASPEN_Util.SaveMode.SaveEdit), "")
        If FilerDS.Zone.Select("Name = '" & ZoneName.Replace("'", "''") & "' AND SwitchID = " & SwitchID & " AND ZoneID <> " & currentZoneID).Length > 0 Then
            ErrorProvider1.SetError(TextBox_ZoneName, "Duplicate zone name on this switch")
            ASPEN_Util.UpdateSaveButton(Button_Save, IIf(currentZoneID < 0, ASPEN_Util.SaveMode.DisableAdd, ASPEN_Util.SaveMode.DisableEdit), "")
        Else
            ErrorProvider1.SetError(TextBox_ZoneName, "")
        End If

    End Sub

    ''' <summary>
    ''' The same check runs on the ZoneSet table, excluding the zone set currently being edited.
    ''' </summary>
    Private Sub UpdateMeZoneSet()

        ASPEN_Util.UpdateSaveButton(Button_ZoneSet_Save, IIf(currentZoneSetID < 0, ASPEN_Util.SaveMode.SaveAdd, ASPEN_Util.SaveMode.SaveEdit), "")
        If FilerDS.ZoneSet.Select("Name = '" & ZoneSetName.Replace("'", "''") & "' AND SwitchID = " & ZoneSetSwitchID & " AND ZoneSetID <> " & currentZoneSetID).Length > 0 Then
            ErrorProvider1.SetError(TextBox_ZoneSetName, "Duplicate zone name on this switch")
            ASPEN_Util.UpdateSaveButton(Button_ZoneSet_Save, IIf(currentZoneSetID < 0, ASPEN_Util.SaveMode.DisableAdd, ASPEN_Util.SaveMode.DisableEdit), "")
        Else
            ErrorProvider1.SetError(TextBox_ZoneSetName, "")
        End If

    End Sub

    ''' <summary>
    ''' Chooses between a new row and the existing row from currentZoneID, then writes the name and
    ''' switch into it, and the parent zone set into a new row only.
    ''' </summary>
    Private Sub MakeDataRows()
        Dim r As FilerDataSet.ZoneRow

        If currentZoneID < 0 Then
            r = FilerDS.Zone.NewZoneRow
        Else
            r = FilerDS.Zone.FindByZoneID(currentZoneID)
            r.BeginEdit()
        End If

        r.Name = ZoneName
        r.SwitchID = SwitchID
        If currentZoneID < 0 Then r.ZoneSetID = currentZoneSetID
        ' An edited row is committed with AcceptChanges straight away, so it is not left marked as
        ' modified. A new row is only added here.
        If currentZoneID < 0 Then FilerDS.Zone.AddZoneRow(r) Else r.EndEdit() : r.AcceptChanges()
    End Sub

    Private Sub MakeDataRowsZoneSet()
        Dim r As FilerDataSet.ZoneSetRow

        If currentZoneSetID < 0 Then
            r = FilerDS.ZoneSet.NewZoneSetRow
        Else
            r = FilerDS.ZoneSet.FindByZoneSetID(currentZoneSetID)
            r.BeginEdit()
        End If

        r.Name = ZoneSetName
        r.SwitchID = ZoneSetSwitchID

        If currentZoneSetID < 0 Then FilerDS.ZoneSet.AddZoneSetRow(r) Else r.EndEdit() : r.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Duplicates are not rechecked here, so this relies on UpdateMe having disabled the button.
    ''' The button is disabled after the name is cleared because clearing fires TextChanged, which
    ''' reruns UpdateMe and resets the button.
    ''' </summary>
    Private Sub Button_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Save.Click
        If ComboBoxAdv_ZoneSwitch.SelectedIndex = -1 Or TextBox_ZoneName.Text = "" Then Exit Sub
        MakeDataRows()

        TextBox_ZoneName.Text = ""
        Button_Save.Enabled = False
        RaiseEvent Updated(Me, System.EventArgs.Empty)
    End Sub

    Private Sub Button_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Clear.Click
        ClearZoneForm()
    End Sub

    Private Sub TextBox_ZoneName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_ZoneName.TextChanged
        UpdateMe()
    End Sub

    Private Sub TextBox_ZoneSetName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_ZoneSetName.TextChanged
        UpdateMeZoneSet()
    End Sub

    Private Sub ComboBoxAdv_ZoneSetSwitch_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxAdv_ZoneSetSwitch.SelectedIndexChanged
        UpdateMeZoneSet()
    End Sub

    Private Sub Button_ZoneSet_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ZoneSet_Clear.Click
        ClearZoneSetForm()
    End Sub

    ''' <summary>
    ''' Clearing the form afterwards resets both IDs, so a second Save cannot edit this row again.
    ''' </summary>
    Private Sub Button_ZoneSet_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ZoneSet_Save.Click
        If ComboBoxAdv_ZoneSetSwitch.SelectedIndex = -1 Or TextBox_ZoneSetName.Text = "" Then Exit Sub
        MakeDataRowsZoneSet()

        ClearZoneSetForm()
        RaiseEvent Updated(Me, System.EventArgs.Empty)
    End Sub

#Region "Populate methods"
    ''' <summary>
    ''' The IDs are set before the fields because assigning ZoneName fires UpdateMe, and its
    ''' duplicate check must already exclude this zone.
    ''' </summary>
    Public Sub Populate_Zone(ByVal zoneID As Long)

        Dim z As FilerDataSet.ZoneRow

        z = FilerDS.Zone.FindByZoneID(zoneID)

        Enable_Zone()
        currentZoneSetID = -1
        currentZoneID = zoneID
        ZoneName = z.Name
        SwitchName = helper.GetSwitchNameBySwitchID(z.SwitchID)
    End Sub

    Public Sub Populate_ZoneSet(ByVal ZoneSetID As Long)

        Dim zs As FilerDataSet.ZoneSetRow

        zs = FilerDS.ZoneSet.FindByZoneSetID(ZoneSetID)

        Enable_ZoneSet()
        currentZoneID = -1
        currentZoneSetID = ZoneSetID
        ZoneSetName = zs.Name
        ZoneSetSwitchName = helper.GetSwitchNameBySwitchID(zs.SwitchID)
    End Sub

    ''' <summary>
    ''' Prepares the zone form to add a zone on the given switch with no parent zone set. Any typed
    ''' name is kept.
    ''' </summary>
    Public Sub PopulateAndAddZone(ByVal SwitchID As Long)
        Dim sw As FilerDataSet.FCSwitchRow

        sw = FilerDS.FCSwitch.FindBySwitchID(SwitchID)
        Enable_Zone()
        currentZoneSetID = -1
        currentZoneID = -1
        SwitchName = helper.GetSwitchNameBySwitchID(sw.SwitchID)
    End Sub

    ''' <summary>
    ''' Records the parent zone set so that the new zone row gets its ZoneSetID.
    ''' </summary>
    Public Sub PopulateAndAddZone(ByVal SwitchID As Long, ByVal ZoneSetID As Long)
        Dim sw As FilerDataSet.FCSwitchRow

        sw = FilerDS.FCSwitch.FindBySwitchID(SwitchID)
        Enable_Zone()
        currentZoneSetID = ZoneSetID
        currentZoneID = -1
        ZoneSetName = ""
        SwitchName = helper.GetSwitchNameBySwitchID(sw.SwitchID)
    End Sub

    ''' <summary>
    ''' Clears the zone fields and selects the switch in the zone set combo box.
    ''' </summary>
    Public Sub PopulateAndAddZoneSet(ByVal SwitchID As Long)
        Dim sw As FilerDataSet.FCSwitchRow

        sw = FilerDS.FCSwitch.FindBySwitchID(SwitchID)
        Enable_ZoneSet()
        currentZoneSetID = -1
        currentZoneID = -1
        ZoneName = ""
        SwitchName = ""
        ZoneSetSwitchName = helper.GetSwitchNameBySwitchID(sw.SwitchID)

    End Sub

    ''' <summary>
    ''' Enabling one group always disables the other, which keeps the Save paths apart.
    ''' </summary>
    Public Sub Enable_Zone()
        GroupBox_Zone.Enabled = True
        GroupBox_ZoneSet.Enabled = False
    End Sub

    Public Sub Enable_ZoneSet()
        GroupBox_Zone.Enabled = False
        GroupBox_ZoneSet.Enabled = True
    End Sub

#End Region

    Private Sub ComboBoxAdv_ZoneSwitch_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxAdv_ZoneSwitch.SelectedIndexChanged
        UpdateMe()
    End Sub

    ''' <summary>
    ''' Passes the tree's sender through unchanged.
    ''' </summary>
    Private Sub UserControl_ZoningTree1_Updated(ByVal sender As Object, ByVal e As System.EventArgs) Handles UserControl_ZoningTree1.Updated
        RaiseEvent Updated(sender, e)
    End Sub
End Class
