Imports CalreRix.TreeUtils
Imports CalreRix
Imports CalreRix.FilerDataSet
Imports CalreRix.WAFL
Imports CalreRix.ASPEN_Util
Imports CalreRix.SDS_Globals
Imports CalreRix.MyLog
Imports System.ComponentModel

''' <summary>
''' Form panel that edits one row of the LUN table in the project's FilerDataSet. It keeps the
''' controller, volume and qtree pickers filtered to each other, works out sizes from the volume's
''' fractional reserve, and sets the Save button state from duplicate-name and LUN ID checks. On
''' save it writes the LUN row and its iGroup mapping rows.
''' </summary>
Public Class UserControl_LUNs
    Inherits SDSBaseUserControl

    ''' <summary>
    ''' Holds -1 while a new LUN is being added; any value of 0 or more is the LUNID of the row
    ''' being edited. UpdateMe, SetStatus and MakeDataRows all choose between add and edit by this
    ''' value.
    ''' </summary>
    Public CurrentRecordID As Long = -1      ' This is the current record ID
    ''' <summary>
    ''' Recomputed from scratch on every UpdateMe call and then passed to UpdateSaveButton; nothing
    ''' else reads it between calls.
    ''' </summary>
    Private SaveButtonMode As SaveMode ' Current SaveButtonMode for state tracking
    Public Event Cleared(ByVal sender As Object, ByVal e As System.EventArgs)
    Private dvVolumes As DataView
    Private dvQtrees As DataView
    Private dvHosts As DataView
    Private dviGroups As DataView
    Private dtClusterGroups As DataTable
    ''' <summary>
    ''' Volume and qtree of the row loaded by Populate. The controller and volume change handlers
    ''' use them to select that volume and qtree again after refiltering; -1 means there is nothing
    ''' to restore.
    ''' </summary>
    Private CurrentFlexVolId As Long = -1
    Private CurrentQTreeId As Long = -1
    Public Event Updated(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Bound in SetProject to FilerDS.LUN so that LUNRowDeleting can clear the form when the row
    ''' being edited is deleted elsewhere.
    ''' </summary>
    Private WithEvents myLunTable As FilerDataSet.LUNDataTable

    'Added for displaying LUN Name on the page. 
    <CategoryAttribute("GaldaLor"), DescriptionAttribute("Name of LUN")> _
    Public Property LUNName() As String
        Get
            Return TextBox_LUNName.Text
        End Get
        Set(ByVal value As String)
            TextBox_LUNName.Text = value
        End Set
    End Property

    Public Property MountPoint() As String
        Get
            Return TextBox_MountPoint.Text
        End Get
        Set(ByVal value As String)
            TextBox_MountPoint.Text = value
        End Set
    End Property

    Public Property ResourceGroup() As String
        Get
            Return TextBox_ResourceGroup.Text
        End Get
        Set(ByVal value As String)
            TextBox_ResourceGroup.Text = value
        End Set
    End Property

    Public Property Comment() As String
        Get
            Return TextBox_Comment.Text
        End Get
        Set(ByVal value As String)
            TextBox_Comment.Text = value
        End Set
    End Property


    <CategoryAttribute("GaldaLor"), DescriptionAttribute("Name of Flexible Volume")> _
    Public Property VolumeName() As String
        Get
            Return GetComboBoxValue(ComboBox_Volume, "Name")

        End Get
        Set(ByVal value As String)

            ' Because Or does not short-circuit, value = "" is also evaluated when value is
            ' Nothing; VB treats Nothing as equal to "" here, so both cases clear the selection.
            If value Is Nothing Or value = "" Then
                ComboBox_Volume.SelectedIndex = -1
            Else
                ' The lookup needs the filer ID from the controller combo, so Controller must be
                ' set before VolumeName. If no filer matches, the volume selection is left
                ' unchanged.
                Dim mtID As Long = helper.GetFilerIDbyHostname(Controller)
                If mtID > -1 Then
                    ' Builds a filter such as "Name = 'vol1' and filerID=3" from the raw name. A
                    ' volume is selected only when exactly one row matches; otherwise the current
                    ' selection stays.
                    Dim arrRows() As FilerDataSet.FlexVolRow = FilerDS.FlexVol.Select("Name = '" & value & _
                                                                                        "' and filerID=" & mtID)
                    If arrRows.Length = 1 Then
                        ComboBox_Volume.SelectedValue = arrRows(0).FlexVolID
                    End If

                End If
            End If
            ' Runs even when the value was cleared; UpdateSizing returns at once when no volume is
            ' selected.
            UpdateSizing()
        End Set
    End Property

    Public ReadOnly Property VolumeID() As String
        Get
            Return GetComboBoxValue(ComboBox_Volume, "FlexVolID")
        End Get
    End Property

    <CategoryAttribute("GaldaLor"), DescriptionAttribute("Security Style for Volume")> _
    Public Property QtreeName() As String
        Get
            Return GetComboBoxValue(ComboBox_Qtree, "Name")
        End Get
        Set(ByVal value As String)
            SetComboBoxValue(ComboBox_Qtree, value)
        End Set
    End Property

    <CategoryAttribute("GaldaLor"), DescriptionAttribute("Size of Flexible Volume")> _
    Public Property LUNSize() As Long
        Get
            Return Convert.ToInt64(NumericUpDown_LUNSize.Value)
        End Get
        Set(ByVal Value As Long)
            NumericUpDown_LUNSize.Value = Value
        End Set
    End Property

    <CategoryAttribute("GaldaLor"), DescriptionAttribute("Unit of measure for LUN size")> _
    Public Property LUNUnit() As String
        Get

            Return GetComboBoxValue(ComboBox_LUNUnit)
        End Get
        Set(ByVal value As String)
            SetComboBoxValue(ComboBox_LUNUnit, value)
        End Set
    End Property

    <CategoryAttribute("GaldaLor"), DescriptionAttribute("Space for Changes")> _
    Public Property SpaceForChangesPct() As Double
        Get
            Return Convert.ToDouble(NumericUpDown_SpaceForChanges.Value)
        End Get
        Set(ByVal Value As Double)
            NumericUpDown_SpaceForChanges.Value = Value
        End Set
    End Property

    <CategoryAttribute("GaldaLor"), DescriptionAttribute("LUN is mapped to ID")> _
    Public Property LUN_ID() As Long
        Get
            ' An empty box reads as -1, which is the same sentinel the setter turns back into an
            ' empty box. Any other text is converted implicitly to Long.
            If TextBox_LUNID.Text <> "" Then
                Return TextBox_LUNID.Text
            Else
                Return -1
            End If
        End Get
        Set(ByVal Value As Long)
            ' Zero is a real ID and is shown as "0"; only negative values blank the box.
            If Value > -1 Then
                TextBox_LUNID.Text = Value
            Else
                TextBox_LUNID.Text = ""
            End If
        End Set
    End Property


    <CategoryAttribute("GaldaLor"), DescriptionAttribute("Controller the flexvol is assigned to")> _
    Public Property Controller() As String
        Get
            Return GetComboBoxValue(ComboBox_Controller, "Hostname")
        End Get
        Set(ByVal value As String)
            ' Clearing the selection first makes SetComboBoxValue cause a fresh
            ' SelectedIndexChanged even when the same controller is chosen again, so the volume
            ' list is refiltered.
            ComboBox_Controller.SelectedIndex = -1
            SetComboBoxValue(ComboBox_Controller, value)
        End Set
    End Property

    '*****************************************Start of code change for LUN reservation****************************************************
    <CategoryAttribute("GaldaLor"), DescriptionAttribute("Set LUN Reservation for LUN")> _
    Public Property LUNReservation() As Boolean
        Get
            Return CheckBox_LUNReservation.Checked
        End Get

        Set(ByVal value As Boolean)
            CheckBox_LUNReservation.Checked = value
        End Set
    End Property
    '*****************************************End of code change for LUN reservation****************************************************

    <CategoryAttribute("GaldaLor"), DescriptionAttribute("iGroup, Host, or ClusterGroup LUN is mapped to")> _
    Public Property MappedTo() As String
        Get
            ' The cluster preset binds the combo to dtClusterGroups, whose only column is
            ' ClusterGroup; every other combo preset is bound to host rows that are read by
            ' Hostname.
            Dim labelText As String = "Hostname"
            If LUNPreset = "SDW_Cluster" Then
                labelText = "ClusterGroup"
            End If

            Return GetComboBoxValue(ComboBox_MappedTo, labelText)
        End Get
        Set(ByVal value As String)
            SetComboBoxValue(ComboBox_MappedTo, value)


        End Set
    End Property

    <CategoryAttribute("GaldaLor"), DescriptionAttribute("iGroup or Host LUN is mapped to")> _
    Public Property LUNType() As String
        Get
            Return GetComboBoxValue(ComboBox_LUNType)
        End Get
        Set(ByVal value As String)
            SetComboBoxValue(ComboBox_LUNType, value)



        End Set
    End Property

    Public Property LUNPreset() As String
        Get

            ' The radio buttons are checked in a fixed order, and "" comes back only when none is
            ' checked. The setter ignores any value other than the four preset names.
            If RadioButton_iGroup.Checked Then
                Return "iGroup"
            ElseIf RadioButton_SDU.Checked Then
                Return "SDU"
            ElseIf RadioButton_SDW.Checked Then
                Return "SDW"
            ElseIf RadioButton_SDW_Cluster.Checked Then
                Return "SDW_Cluster"
            Else
                Return ""
            End If
        End Get

        Set(ByVal value As String)
            Select Case value
                Case "iGroup"
                    RadioButton_iGroup.Checked = True
                Case "SDU"
                    RadioButton_SDU.Checked = True
                Case "SDW"
                    RadioButton_SDW.Checked = True
                Case "SDW_Cluster"
                    RadioButton_SDW_Cluster.Checked = True
            End Select
        End Set
    End Property

    Private Sub NumericUpDown_LUNSize_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_LUNSize.ValueChanged
        ' Editing the size clears any earlier oversize error before UpdateMe(True) recomputes the
        ' sizes.
        ErrorProvider1.SetError(NumericUpDown_LUNSize, "")
        UpdateMe(True)
    End Sub

    Private Sub NumericUpDown_SpaceForChanges_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_SpaceForChanges.ValueChanged
        UpdateMe(True)
    End Sub


    Private Sub ComboBox_LUNUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_LUNUnit.SelectedIndexChanged

        Try
            ' The maximum depends on the filer and the volume's aggregate, so nothing is done
            ' until both are chosen.
            If Controller Is Nothing OrElse VolumeID Is Nothing Then
                Return
            End If

            ErrorProvider1.SetError(NumericUpDown_LUNSize, "")
            Dim myFiler As FilerRow = helper.GetFilerRowbyHostname(Controller)

            Dim maxSizeInMB As Long
            If Not myFiler Is Nothing Then
                ' The limit comes from the filer's ONTAP version, its model and the aggregate type
                ' of the selected volume's aggregate.
                maxSizeInMB = getMaxAggrMBSize(myFiler.ONTAPVersion, myFiler.Model, CType(helper.GetFlexvolRowByFlexVolID(VolumeID).AggregateRow.AggrType, AggregateType))
            Else
                ' Fixed fallback limit used when the controller hostname matches no filer row.
                maxSizeInMB = 16777216
            End If

            Dim maxValue As Long
            ' The limit is converted into whichever unit is shown, so the spinner's range always
            ' matches the selected unit; MiB uses the raw limit.
            If ComboBox_LUNUnit.Text = "GiB" Then
                maxValue = ConvertSize(maxSizeInMB, "MB", "GB")
                NumericUpDown_LUNSize.Maximum = maxValue
            ElseIf ComboBox_LUNUnit.Text = "MiB" Then
                NumericUpDown_LUNSize.Maximum = maxSizeInMB
            ElseIf ComboBox_LUNUnit.Text = "TiB" Then

                maxValue = ConvertSize(maxSizeInMB, "MB", "TB")

                NumericUpDown_LUNSize.Maximum = maxValue
            End If

            UpdateMe(True)

        Catch ex As ArgumentOutOfRangeException
            ErrorProvider1.SetError(NumericUpDown_LUNSize, "LUN size is bigger than maximum size")
        End Try

    End Sub

    Private Sub RadioButton_iGroup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_iGroup.CheckedChanged
        ' Every preset radio button runs both steps: relabel and rebind the mapping controls, then
        ' recheck the Save state without recomputing sizes. CheckedChanged fires for the button
        ' being cleared as well as the one being checked, so these run twice for each switch.
        UpdatePreSets()
        UpdateMe(DoSizeUpdate:=False)

    End Sub

    Private Sub RadioButton_SDW_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_SDW.CheckedChanged
        UpdatePreSets()
        UpdateMe(DoSizeUpdate:=False)

    End Sub

    Private Sub CheckBox_LUNReservation_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_LUNReservation.CheckedChanged
        ' A reserved LUN always counts as fully allocated, so the percentage is forced to 100 and
        ' locked. Setting the value also raises its ValueChanged, which starts another size
        ' update.
        If CheckBox_LUNReservation.Checked = True Then
            NumericUpDown_AllocatedPct.Value = 100
            NumericUpDown_AllocatedPct.Enabled = False
        Else
            NumericUpDown_AllocatedPct.Enabled = True
        End If
        UpdateMe(True)
    End Sub

    Private Sub RadioButton_SDW_Cluster_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton_SDW_Cluster.CheckedChanged
        UpdatePreSets()
        UpdateMe(DoSizeUpdate:=False)
    End Sub

    Private Sub RadioButton_SDU_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_SDU.CheckedChanged
        UpdatePreSets()
        UpdateMe(DoSizeUpdate:=False)
    End Sub

    ''' <summary>
    ''' Recomputes every derived size box from the requested size, the snapshot percentage and the
    ''' selected volume's fractional reserve, then rechecks the Save state. It ends with
    ''' UpdateMe(False), so the UpdateMe(True) → UpdateSizing → UpdateMe(False) chain stops after
    ''' one round.
    ''' </summary>
    Public Sub UpdateSizing()

        ' Display all sizing calculations
        Dim myLUNEffectiveSizeGB As Double
        Dim fractReserveSizeGB As Double
        Dim changeSizeGB As Double
        Dim fr As Double
        Dim sc As Double
        Dim myLUNSizeGB As Double
        ' This is the spinner's raw number in whatever unit is selected. The unit label is passed
        ' only to CalculateLUNEffectiveSize, and the other boxes show this number scaled by the
        ' percentages.
        Dim gbSize As Long = NumericUpDown_LUNSize.Value ' Requested LUN Size

        ' With no volume there is no fractional reserve to read, so the boxes keep their previous
        ' values.
        If VolumeID = "" Then Exit Sub
        ' Example: a volume FractionalReserve of 100 gives fr = 1.0, and a snapshot value of 20
        ' gives sc = 0.2.
        fr = FilerDS.FlexVol.FindByFlexVolID(VolumeID).FractionalReserve / 100 ' pct
        sc = NumericUpDown_SpaceForChanges.Value / 100 ' pct

        'Added for Allocated Percentage 100% reservation
        If LUNReservation Then
            ' Reserved example: a size of 100 with sc 0.2 and fr 1.0 gives 20 for snapshot changes
            ' and 100 for the fractional reserve.
            changeSizeGB = gbSize * sc ' GB
            fractReserveSizeGB = (gbSize * fr) ' GB
            myLUNEffectiveSizeGB = CalculateLUNEffectiveSize(gbSize, _
                                            GetBase10UnitLabel(LUNUnit), _
                                            LUNReservation, fr, sc, OutputUnit:="GB" _
                                            )
        Else
            ' An unreserved LUN shows no fractional reserve space. Its effective size also
            ' receives the allocated percentage as FullyAllocatedPct.
            fractReserveSizeGB = 0
            changeSizeGB = gbSize * sc ' GB
            myLUNEffectiveSizeGB = CalculateLUNEffectiveSize(gbSize, _
                                          GetBase10UnitLabel(LUNUnit), _
                                          LUNReservation, fr, sc, OutputUnit:="GB", _
                                          AllocatedPct:=CInt(NumericUpDown_AllocatedPct.Value) _
                                          ) ' thin provisioned LUN
        End If

        ' Example: an unreserved LUN of 100 at 50% allocated shows 50.0, while a reserved LUN
        ' always shows its full size.
        Dim myAllocatedPct As Double
        If CheckBox_LUNReservation.Checked Then
            myAllocatedPct = 1
        Else
            myAllocatedPct = NumericUpDown_AllocatedPct.Value / 100
        End If
        myLUNSizeGB = gbSize * myAllocatedPct
        TextBox_LUNSizeGB.Text = String.Format("{0:F1}", myLUNSizeGB)
        TextBox_ChangesSizeGB.Text = String.Format("{0:F1}", changeSizeGB)
        TextBox_FractionalReserveSizeGB.Text = String.Format("{0:F1}", fractReserveSizeGB)
        ' Shows the percentage taken from the volume, so it replaces whatever Populate wrote into
        ' this box earlier.
        TextBox_FractionalReservePct.Text = CInt(fr * 100).ToString
        TextBox_EffectiveSizeGB.Text = String.Format("{0:F}", myLUNEffectiveSizeGB)
        ' The tooltip repeats the calculation with live numbers, for example "100GiB * 50% =
        ' 50.0GiB".
        ToolTip1.SetToolTip(TextBox_LUNSizeGB, "This is the amount of space calculated to go toward the effective size of the LUN." _
                            & Chr(10) & Chr(10) & "For a reserved LUN, this is 100% of the provisioned size of the LUN." _
                            & Chr(10) & "For an unreserved LUN, this the allocated % * the provisioned size of the LUN." _
                            & Chr(10) & Chr(10) _
                            & gbSize & "GiB * " & myAllocatedPct * 100 & "% = " _
                            & String.Format("{0:F1}", myLUNSizeGB) & "GiB" _
                            )

        UpdateMe(False)
    End Sub

    ''' <summary>
    ''' Rearranges the Options group for the checked preset. iGroup uses a multi-select list of
    ''' iGroups on this controller, SDU and SDW use host combos filtered by OS, and the cluster
    ''' preset uses a combo of distinct cluster groups. The list box and the combo sit at the same
    ''' position, so each branch shows one, hides the other and brings the visible one to the front.
    ''' </summary>
    Public Sub UpdatePreSets()

        If RadioButton_iGroup.Checked Then
            Label_MappedTo.Text = "iGroup"
            ComboBox_LUNType.Enabled = True
            TextBox_LUNID.Enabled = True

            ' Make List box visible
            ListBox_MappedTo.BringToFront()
            ListBox_MappedTo.Visible = True
            ComboBox_MappedTo.Visible = False

            ' Change the data source 
            ListBox_MappedTo.DataSource = dviGroups
            ListBox_MappedTo.DisplayMember = "Name"
            ListBox_MappedTo.ValueMember = "iGroupID"

            Label_MountPoint.Text = "Mount Point"
            If Not ComboBox_Controller.SelectedValue Is Nothing Then
                ' Limits the iGroup list to the selected controller. With no controller chosen,
                ' the previous filter stays in place.
                dviGroups.RowFilter = "FilerID = " & ComboBox_Controller.SelectedValue
            End If

            TextBox_ResourceGroup.Enabled = False
            ' The list selection is dropped on every preset change, so Populate selects the mapped
            ' iGroups again after it sets the preset.
            ListBox_MappedTo.SelectedIndex = -1


        ElseIf RadioButton_SDU.Checked Then
            Label_MappedTo.Text = "Host"
            ComboBox_LUNType.Enabled = False
            TextBox_LUNID.Enabled = False
            ComboBox_MappedTo.DataSource = dvHosts
            ComboBox_MappedTo.DisplayMember = "Hostname"
            ComboBox_MappedTo.ValueMember = "HostID"
            Label_MountPoint.Text = "Mount Point"
            ' SDU lists only hosts whose OS does not start with "Windows"; the SDW branches below
            ' keep only those that do.
            dvHosts.RowFilter = ("OS not like 'Windows%'")
            TextBox_ResourceGroup.Enabled = False

            'Update the visibility and position of the listbox
            ListBox_MappedTo.Visible = False
            ComboBox_MappedTo.Visible = True
            ComboBox_MappedTo.BringToFront()


        ElseIf RadioButton_SDW.Checked Then
            Label_MappedTo.Text = "Host"
            ComboBox_LUNType.Enabled = False

            TextBox_LUNID.Enabled = False
            ComboBox_MappedTo.DataSource = dvHosts
            ComboBox_MappedTo.DisplayMember = "Hostname"
            ComboBox_MappedTo.ValueMember = "HostID"
            dvHosts.RowFilter = ("OS like 'Windows%'")
            Label_MountPoint.Text = "Drive Letter/VMP"
            TextBox_ResourceGroup.Enabled = False
            ' Both Windows presets force LUN reservation on and the LUN type to "windows". That
            ' also locks the allocated percentage at 100 through the reservation checkbox handler.
            LUNReservation = True
            SetComboBoxValue(ComboBox_LUNType, "windows")

            'Update the visibility and position of the listbox
            ListBox_MappedTo.Visible = False
            ComboBox_MappedTo.Visible = True
            ComboBox_MappedTo.BringToFront()

        ElseIf RadioButton_SDW_Cluster.Checked Then
            Label_MappedTo.Text = "Cluster Group"
            ComboBox_LUNType.Enabled = False
            TextBox_LUNID.Enabled = False
            TextBox_ResourceGroup.Enabled = True
            dvHosts.RowFilter = "OS like 'Windows%' AND ClusterGroup <> ''"
            ' ToTable with distinct set to True reduces the filtered hosts to one row per cluster
            ' group. Example: three hosts in group "CG1" give a single "CG1" entry.
            dtClusterGroups = dvHosts.ToTable("ClusterGroups", True, "ClusterGroup")

            ComboBox_MappedTo.DataSource = dtClusterGroups
            ComboBox_MappedTo.DisplayMember = "ClusterGroup"
            ComboBox_MappedTo.ValueMember = "ClusterGroup"
            Label_MountPoint.Text = "Drive Letter/VMP"
            LUNReservation = True
            SetComboBoxValue(ComboBox_LUNType, "windows")


            'Update the visibility and position of the listbox
            ListBox_MappedTo.Visible = False
            ComboBox_MappedTo.Visible = True
            ComboBox_MappedTo.BringToFront()


        End If

        ' Rebinding leaves a host selected by default, so the selection is cleared and the user,
        ' or Populate through MappedTo, must choose again.
        If Not ComboBox_MappedTo.SelectedValue Is Nothing Then
            ComboBox_MappedTo.SelectedIndex = -1
        End If

    End Sub

    ''' <summary>
    ''' Loads a stored LUN row into the controls. The order matters: controller before volume so the
    ''' volume lookup can find the filer ID, the preset before MappedTo so the combo is bound to the
    ''' right list, and UpdateSizing last once every input is set.
    ''' </summary>
    Public Sub Populate(ByVal row As LUNRow)
        If row Is Nothing Then Return


        Controller = helper.GetHostnamebyFilerID(row.FilerID)
        VolumeName = helper.GetVolumeNamebyID(row.VolumeID)
        If row.QtreeID >= 0 Then
            QtreeName = helper.GetQtreeByQtreeID(row.QtreeID)
        Else
            QtreeName = ""
        End If

        ' The size is zeroed before the unit changes and set again after it, because a unit change
        ' recomputes the spinner's maximum.
        LUNSize = 0

        ' These are set after Controller and VolumeName, so the change handlers raised by those
        ' two setters still see the previous values.
        CurrentFlexVolId = row.VolumeID
        CurrentQTreeId = row.QtreeID

        LUNName = row.Name


        ' Before anything else: Establish project's editability so we know whether to lock this control for editing or not
        Dim enable As Boolean = True
        ' For rows flagged ExistingObject, the Naming and Sizing groups are disabled at the end of
        ' the method; the Options group stays editable.
        If row.ExistingObject Then
            enable = False
        End If

        If row.IsPresetValueNull() Then
            LUNPreset = "iGroup"
        Else
            LUNPreset = row.PresetValue
        End If


        ' Rows store a base-10 unit label and the combo shows base-2 labels; MakeDataRows converts
        ' back with GetBase10UnitLabel.
        LUNUnit = GetBase2UnitLabel(row.Unit)


        LUNSize = row.Size
        MountPoint = row.MountPoint
        Comment = row.Comment

        If Not row.IsIDNull Then
            LUN_ID = row.ID
        End If

        LUNType = row.Type
        ResourceGroup = row.ResourceGroup
        LUNReservation = row.Reserved

        ' Per-backup mode is restored only when both values are present and not negative.
        ' MakeDataRows writes -1 to both in Total mode, so those rows fall back to the stored
        ' total percentage.
        If Not row.IsChangeRatePerBackupNull AndAlso Not row.IsBackupsToRetainNull AndAlso row.ChangeRatePerBackup >= 0 AndAlso row.BackupsToRetain >= 0 Then
            RadioButton_PerBackup.Checked = True
            ' Setting these fires CalculateTotalSpaceForChanges, which rebuilds the total
            ' percentage from the two values.
            NumericUpDown_BackupsToRetain.Value = CInt(row.BackupsToRetain)
            NumericUpDown_ChangePerBackup.Value = CInt(row.ChangeRatePerBackup)
        Else
            RadioButton_Total.Checked = True
            Me.SpaceForChangesPct = row.SnapForChanges
        End If

        If row.IsAllocatedPctNull Then
            NumericUpDown_AllocatedPct.Value = 100
        Else
            NumericUpDown_AllocatedPct.Value = CDec(row.AllocatedPct)
        End If

        TextBox_FractionalReservePct.Text = FilerDS.FlexVol.FindByFlexVolID(row.VolumeID).FractionalReserve

        Dim iGroupRow As FilerDataSet.IGroupMappedLUNRow
        ' Selects this on PresetValue, treating a null value as iGroup. For iGroup LUNs
        ' each mapping row's name is matched exactly against the list; names that are not in the
        ' filtered list are skipped silently.
        Select Case If(row.IsPresetValueNull(), "iGroup", row.PresetValue)
            Case "iGroup"
                RadioButton_iGroup.Checked = True
                ListBox_MappedTo.SelectedItems.Clear()
                For Each iGroupRow In row.GetIGroupMappedLUNRows
                    Dim index = ListBox_MappedTo.FindStringExact(iGroupRow.MappedTo)
                    If index > -1 Then
                        ListBox_MappedTo.SetSelected(index, True)
                    End If
                Next
            Case "SDW"
                RadioButton_SDW.Checked = True
                MappedTo = row.MappedTo
            Case "SDU"
                RadioButton_SDU.Checked = True
                MappedTo = row.MappedTo
            Case "SDW_Cluster"
                RadioButton_SDW_Cluster.Checked = True
                MappedTo = row.MappedTo
        End Select


        UpdateSizing()
        ' These are set after UpdateSizing, so a locked row still shows freshly computed sizes.
        GroupBox1.Enabled = enable
        GroupBox2.Enabled = enable

    End Sub


    Sub SetStatus()

        ' A record ID that no longer exists, or a row with no filer, gives an empty status instead
        ' of the editing message.
        If CurrentRecordID >= 0 Then
            Dim myLUN As FilerDataSet.LUNRow = FilerDS.LUN.FindByLUNID(CurrentRecordID)
            If Not myLUN Is Nothing Then
                If Not myLUN.FilerRow Is Nothing Then
                    Label_Status.Text = "Status: Editing " & myLUN.Name & " on " & myLUN.FilerRow.Hostname & ":" & myLUN.FlexVolRow.Name & "  (Click Clear to start new LUN)"
                Else
                    Label_Status.Text = ""
                End If
            Else
                Label_Status.Text = ""
            End If
        Else
            Label_Status.Text = "Status: Adding new LUN"

        End If
        ' The status label cuts long text with an ellipsis, so the full text is also set as its
        ' tooltip.
        ToolTip1.SetToolTip(Label_Status, Label_Status.Text)

    End Sub

    ''' <summary>
    ''' Sets the Save button from the form's state. It starts from Add or Edit, then every problem
    ''' found lowers Edit to Disable and Add to Warning. Pass True to recompute sizes as well;
    ''' UpdateSizing calls back with False.
    ''' </summary>
    Public Sub UpdateMe(Optional ByVal DoSizeUpdate As Boolean = False)
        Dim HasError As Boolean = False
        ' Stuff should be included in the check here to determine the save button state
        If CurrentRecordID >= 0 Then
            SaveButtonMode = SaveMode.Edit
        Else
            SaveButtonMode = SaveMode.Add
        End If


        ' Missing name or volume: an edit can't be saved, while a new entry only gets a warning.
        If VolumeName = "" AndAlso SaveButtonMode = SaveMode.Edit Then
            SaveButtonMode = SaveMode.Disable
        End If

        If LUNName = "" AndAlso SaveButtonMode = SaveMode.Edit Then
            SaveButtonMode = SaveMode.Disable
        End If

        If LUNName = "" AndAlso SaveButtonMode = SaveMode.Add Then
            SaveButtonMode = SaveMode.Warning
        End If

        If VolumeName = "" AndAlso SaveButtonMode = SaveMode.Add Then
            SaveButtonMode = SaveMode.Warning
        End If

        ' Duplicate LUN name
        If LUNName <> "" And VolumeID <> "" Then
            If QtreeName <> "" Then
                ' A qtree LUN must have a unique name within its qtree, and a volume-level LUN
                ' within its volume. CurrentRecordID is passed in, presumably so the row being
                ' edited is not counted as its own duplicate.
                Dim qtreeID As Object = helper.GetQtreeIDByName(helper.GetFilerIDbyHostname(Controller), VolumeID, QtreeName)
                If helper.CheckForExistingQtreeLUNCombo(LUNName, qtreeID, CurrentRecordID) Then
                    HasError = True
                    ErrorProvider1.SetError(TextBox_LUNName, "Duplicate LUN name in this qtree (" & QtreeName & ")")
                End If
            Else
                If helper.CheckForExistingVolumeLUNCombo(LUNName, VolumeID, CurrentRecordID) Then
                    ' DONT DO THIS: change Me.LUNName, we are leaving it the way it is and giving the user an error
                    HasError = True
                    ErrorProvider1.SetError(TextBox_LUNName, "Duplicate LUN name in this volume (" & VolumeName & ")")
                End If
            End If


            If HasError Then
                If SaveButtonMode = SaveMode.Edit Then
                    SaveButtonMode = SaveMode.Disable
                End If
                If SaveButtonMode = SaveMode.Add Then
                    SaveButtonMode = SaveMode.Warning
                End If
            Else
                ErrorProvider1.SetError(TextBox_LUNName, "")
            End If
        Else
            ' The name or the volume is empty, so any earlier duplicate-name error is removed.
            ErrorProvider1.SetError(TextBox_LUNName, "")
        End If

        If LUNPreset <> "iGroup" AndAlso MountPoint Like "[A-Za-z]:" Then
            ErrorProvider1.SetError(TextBox_MountPoint, "A LUN's drive letter cannot contain a trailing ':' when using SnapDrive for Windows")
            If SaveButtonMode = SaveMode.Edit Then
                SaveButtonMode = SaveMode.Disable
            End If
            If SaveButtonMode = SaveMode.Add Then
                SaveButtonMode = SaveMode.Warning
            End If

        Else
            ' No drive-letter problem, so any earlier drive-letter error is removed.
            ErrorProvider1.SetError(TextBox_MountPoint, "")
        End If

        If DoSizeUpdate Then
            UpdateSizing()
        End If

        ' Check if the LUN ID is valid and update SaveButtonMode accordingly
        If Not IsLUNIdValid() Then
            If SaveButtonMode = SaveMode.Edit Then
                SaveButtonMode = SaveMode.Disable
            End If
            If SaveButtonMode = SaveMode.Add Then
                SaveButtonMode = SaveMode.Warning
            End If
        End If
        UpdateSaveButton(Button_Save, SaveButtonMode)

        SetStatus()

    End Sub


    ''' <summary>
    ''' Copies the controls into a LUN row: a new row when id is negative, otherwise the existing
    ''' row with that LUNID. It then updates iGroup mapping rows and recalculates the volume's
    ''' sizes. The fds argument is not used; FilerDS is written directly.
    ''' </summary>
    Private Function MakeDataRows(ByRef fds As FilerDataSet, Optional ByVal id As Integer = -1) As UInt32

        Dim newRow As FilerDataSet.LUNRow
        Dim DescText As String = ""
        Dim origFilerID As Long = -1
        Dim origVolumeID As Long = -1
        Dim origQtreeID As Long = -1
        If id < 0 Then
            newRow = FilerDS.LUN.NewLUNRow
        Else
            ' Name, filer, volume and qtree are saved before editing so the code below can tell
            ' whether the row's identity changed.
            newRow = FilerDS.LUN.FindByLUNID(id)
            newRow.BeginEdit()
            DescText = newRow.Name
            origFilerID = newRow.FilerID
            origVolumeID = newRow.VolumeID
            origQtreeID = newRow.QtreeID
        End If

        Try

            newRow.Name = LUNName
            newRow.FilerID = helper.GetFilerIDbyHostname(Controller)
            newRow.VolumeID = helper.GetVolumeIDbyName(newRow.FilerID, VolumeName)
            ' With no qtree chosen, QtreeID is left unset for a new row, and an edited row keeps
            ' its previous qtree.
            If QtreeName <> "" Then
                newRow.QtreeID = helper.GetQtreeIDByName(newRow.FilerID, newRow.VolumeID, QtreeName)
            End If
            newRow.Size = LUNSize

            newRow.Unit = GetBase10UnitLabel(LUNUnit)

            newRow.SnapForChanges = SpaceForChangesPct

            newRow.MountPoint = MountPoint

            If RadioButton_SDU.Checked Then
                newRow.PresetValue = "SDU"
                newRow.MappedTo = Me.MappedTo
            End If

            If RadioButton_SDW.Checked Then
                newRow.PresetValue = "SDW"
                If Not MappedTo Is Nothing Then
                    newRow.SnapDriveHostID = helper.GetHostIDbyName(MappedTo)
                    newRow.MappedTo = MappedTo
                End If
            End If

            If RadioButton_iGroup.Checked Then
                newRow.PresetValue = "iGroup"
            End If
            If RadioButton_SDW_Cluster.Checked Then
                newRow.PresetValue = "SDW_Cluster"
            End If

            newRow.Reserved = LUNReservation


            newRow.MappedTo = MappedTo
            newRow.Type = LUNType
            ' An empty LUN ID box is stored as -1.
            newRow.ID = LUN_ID
            newRow.Comment = Comment
            newRow.ResourceGroup = ResourceGroup
            newRow.AllocatedPct = CStr(NumericUpDown_AllocatedPct.Value)

            ' In Total mode both per-backup fields are stored as -1, which is the marker Populate
            ' uses to choose Total mode again.
            If RadioButton_PerBackup.Checked Then
                newRow.BackupsToRetain = NumericUpDown_BackupsToRetain.Value
                newRow.ChangeRatePerBackup = NumericUpDown_ChangePerBackup.Value
            Else
                newRow.BackupsToRetain = -1
                newRow.ChangeRatePerBackup = -1
            End If

            If id < 0 Then
                FilerDS.LUN.AddLUNRow(newRow)
                ' Clearing the name after an add raises TextChanged, which reports a missing name
                ' and disables Save until a new name is typed.
                TextBox_LUNName.Text = ""
                UpdateSaveButton(Button_Save, SaveMode.Warning)
            Else
                ' When none of the four identity fields changed, project.initializing is set True
                ' during EndEdit and AcceptChanges. It is set back to False further down, after
                ' the mapping step.
                If DescText = newRow.Name And origFilerID = newRow.FilerID And origVolumeID = newRow.VolumeID And origQtreeID = newRow.QtreeID Then
                    project.initializing = True
                End If
                newRow.EndEdit()
                newRow.AcceptChanges()
                ' After an edit the form stays on the saved row and Save is disabled until
                ' something changes.
                CurrentRecordID = newRow.LUNID
                UpdateSaveButton(Button_Save, SaveMode.Disable)
            End If


            ' Mapping rows are changed only when at least one iGroup is selected; with none
            ' selected, existing mapping rows are left alone. This runs after the LUN row is added
            ' or accepted, so newRow.LUNID refers to the stored row.
            If RadioButton_iGroup.Checked Then
                Dim i As Integer = -1
                Dim iGroupName As String = String.Empty
                If ListBox_MappedTo.SelectedItems.Count > 0 Then
                    newRow.BeginEdit()

                    'lets first delete all existing rows in the IGroupMappedLUN table for this LUN
                    Dim iGroupRow As FilerDataSet.IGroupMappedLUNRow
                    For Each iGroupRow In newRow.GetIGroupMappedLUNRows
                        ' A mapping row is kept only if its MappedTo name matches a selected
                        ' item in the list; every other row is deleted.
                        If ListBox_MappedTo.SelectedIndices.Contains(ListBox_MappedTo.FindStringExact(iGroupRow.MappedTo)) Then
                            'do nothing
                        Else
                            iGroupRow.Delete()
                        End If
                    Next iGroupRow

                    'Find the names of the iGroups selected in the listbox and add corres. entries in the IGroupMappedLUN table for this LUN
                    For Each drView As DataRowView In ListBox_MappedTo.SelectedItems
                        iGroupName = drView.Row.Item("Name")
                        i = helper.GetiGroupIDbyName(newRow.FilerID, iGroupName)


                        'Is the LUN already selected for this iGroup? if yes skip otherwise add the row.
                        If FilerDS.IGroupMappedLUN.Select("LUNID = " & newRow.LUNID & " AND iGroupId = " & i).Length = 0 Then
                            Dim newiGroupMappedLUN As FilerDataSet.IGroupMappedLUNRow
                            newiGroupMappedLUN = FilerDS.IGroupMappedLUN.NewIGroupMappedLUNRow
                            newiGroupMappedLUN.LUNID = newRow.LUNID
                            newiGroupMappedLUN.iGroupID = i
                            ' RefID takes the form's LUN ID, which is -1 when the ID box is empty.
                            newiGroupMappedLUN.RefID = CShort(Me.LUN_ID)
                            newiGroupMappedLUN.MappedTo = iGroupName
                            FilerDS.IGroupMappedLUN.AddIGroupMappedLUNRow(newiGroupMappedLUN)
                            FilerDS.IGroupMappedLUN.AcceptChanges()
                        End If
                    Next

                    ' i and iGroupName still hold the last selected iGroup, so the LUN row records
                    ' only that one. The full set lives in the IGroupMappedLUN rows.
                    newRow.iGroupID = i
                    newRow.MappedTo = iGroupName
                    newRow.EndEdit()
                End If
            End If

            project.initializing = False
            ' Runs after every successful save so the volume's totals include this LUN's new size.
            helper.RecalcVolumeSizes(newRow.VolumeID)

        Catch cx As ConstraintException

            ' A constraint violation goes to HandleEx. Any other failure only shows a message box,
            ' and the row may be left part-way through editing.
            HandleEx(cx)

        Catch ex As Exception

            MessageBox.Show("Unable to save the LUN, Save the project, Close and reopen. If the problem persists, please contact Synergy support team")
        End Try

    End Function

    Private Sub Button_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Save.Click
        ' Adds when CurrentRecordID is -1 and updates otherwise. Updated is raised and the status
        ' refreshed even if the save failed and was caught inside.
        MakeDataRows(FilerDS, CurrentRecordID)


        RaiseEvent Updated(Me, Nothing)


        SetStatus()
    End Sub


    Private Sub ComboBox_Controller_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Controller.SelectedIndexChanged
        Dim mtController As String = Me.Controller


        ' Only volumes on the chosen controller are listed. An unknown hostname gives whatever ID
        ' GetFilerIDbyHostname returns for no match, which empties the list.
        dvVolumes.RowFilter = "FilerID = " & helper.GetFilerIDbyHostname(mtController)
        dvVolumes.Sort = "Name"


        ' Sets the index to -1 and back so that ComboBox_Volume raises SelectedIndexChanged even
        ' when the index ends up the same, which refilters the qtrees for the new volume list.
        If CurrentFlexVolId > -1 Then
            ComboBox_Volume.SelectedValue = CurrentFlexVolId
            Dim saveindex As Integer = ComboBox_Volume.SelectedIndex
            ComboBox_Volume.SelectedIndex = -1
            ComboBox_Volume.SelectedIndex = saveindex
        Else
            ComboBox_Volume.SelectedIndex = -1
        End If
        UpdateMe(DoSizeUpdate:=False)
        ' Rebuilds the preset controls last so the iGroup list is filtered by the newly chosen
        ' controller.
        UpdatePreSets()
    End Sub

    Private Sub ComboBox_Qtree_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Qtree.SelectedIndexChanged
        UpdateMe(DoSizeUpdate:=False) ' (Codereview-R1-13) : changing false instead of true as no size updation is necessary on qtree change
    End Sub

    Private Sub ComboBox_Volume_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Volume.SelectedIndexChanged

        Dim mtController As String = Me.Controller
        Dim mtVolume As String = Me.VolumeName

        Dim mtFilerID As Long = helper.GetFilerIDbyHostname(mtController)
        ' With no selection SelectedValue is Nothing, which converts to 0, so the qtree filter
        ' becomes "VolumeID = 0".
        Dim mtFlexVolID As Long = ComboBox_Volume.SelectedValue

        dvQtrees.RowFilter = "FilerID = " & mtFilerID & " AND VolumeID = " & mtFlexVolID
        dvQtrees.Sort = "Name"

        If CurrentQTreeId > -1 Then
            ' Restores the qtree from the loaded row. A value that is not in the filtered list
            ' leaves nothing selected.
            ComboBox_Qtree.SelectedValue = CurrentQTreeId
        Else
            ComboBox_Qtree.SelectedIndex = -1
        End If
        UpdateMe(DoSizeUpdate:=True)
    End Sub

    Private Sub NumericUpDown_LUNID_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        UpdateMe(DoSizeUpdate:=False)
    End Sub

    Private Sub ComboBox_LUNType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_LUNType.SelectedIndexChanged
        UpdateMe(DoSizeUpdate:=False)
    End Sub

    Private Sub ComboBox_MappedTo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_MappedTo.SelectedIndexChanged

        ' During data binding SelectedValue can briefly be a whole DataRowView rather than the
        ' key, and those calls are ignored.
        If ComboBox_MappedTo.SelectedValue Is Nothing Then Exit Sub
        If ComboBox_MappedTo.SelectedValue.GetType.ToString = "System.Data.DataRowView" Then Exit Sub

        If LUNPreset = "iGroup" Then

            If Not ComboBox_MappedTo.SelectedValue Is Nothing Then
                ' In this branch the LUN type follows the OSType of the iGroup whose ID is the
                ' selected value.
                LUNType = FilerDS.iGroup.FindByiGroupID(CInt(ComboBox_MappedTo.SelectedValue)).OSType
            End If

        End If
        UpdateMe(DoSizeUpdate:=False)
    End Sub

    Private Sub TextBox_Comment_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Comment.TextChanged
        UpdateMe(DoSizeUpdate:=False)
    End Sub

    Private Sub TextBox_LUNName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_LUNName.TextChanged
        ' A blank name stops here with Save disabled; UpdateMe runs only once a non-blank name is
        ' present.
        Dim display As Boolean = validateLUNName()
        If display Then
            UpdateMe(DoSizeUpdate:=False)
        End If
    End Sub


    Private Sub Button_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Clear.Click
        clearform()
    End Sub

    ''' <summary>
    ''' Resets every control to the defaults for a new LUN: iGroup preset, GiB, 20% snapshot space,
    ''' reservation on and LUN ID 0. Each assignment raises its own change handler, so the Save
    ''' state is recomputed along the way.
    ''' </summary>
    Private Sub clearform()
        CurrentRecordID = -1
        LUNName = ""
        QtreeName = Nothing

        ' Sets a value of -1 rather than an index, so the volume combo is cleared only if no
        ' volume has ID -1.
        ComboBox_Volume.SelectedValue = -1
        Controller = Nothing
        LUNSize = 0

        RadioButton_iGroup.Checked = True
        LUNUnit = "GiB"
        SpaceForChangesPct = 20
        MountPoint = Nothing
        LUNReservation = True
        MappedTo = Nothing
        LUNType = Nothing
        ' 0 is not below the setter's cutoff, so the LUN ID box shows "0" rather than staying
        ' blank.
        LUN_ID = 0
        Comment = Nothing
        ListBox_MappedTo.SelectedItems.Clear()
        SetStatus()

    End Sub


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Must run before the form is used, since every picker and filter below depends on the
    ''' project's FilerDataSet. The qtree and volume views are built before the controller combo is
    ''' bound, because the controller handler filters dvVolumes.
    ''' </summary>
    Public Overrides Sub SetProject(ByRef proj As SDSProject)
        MyBase.SetProject(proj)

        dvQtrees = New DataView(FilerDS.Qtree)
        ComboBox_Qtree.DataSource = dvQtrees
        ComboBox_Qtree.DisplayMember = "Name"
        ComboBox_Qtree.ValueMember = "QtreeID"
        dvVolumes = New DataView(FilerDS.FlexVol)
        ComboBox_Volume.DataSource = dvVolumes
        ComboBox_Volume.DisplayMember = "Name"
        ComboBox_Volume.ValueMember = "FlexVolID"
        ComboBox_Controller.DataSource = FilerDS.Filer
        ComboBox_Controller.DisplayMember = "Hostname"
        ComboBox_Controller.ValueMember = "FilerID"
        ' Binding selects the first filer by default; clearing it makes the user, Populate or a
        ' drop choose the controller.
        ComboBox_Controller.SelectedIndex = -1
        dvHosts = New DataView(FilerDS.Host)
        dviGroups = New DataView(FilerDS.iGroup)
        myLunTable = FilerDS.LUN
    End Sub

    Private Sub RadioButton_PerBackup_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton_PerBackup.CheckedChanged

        NumericUpDown_BackupsToRetain.Enabled = True
        NumericUpDown_ChangePerBackup.Enabled = True
        ' In per-backup mode the total is derived, so its spinner becomes read-only, and the two
        ' inputs feed CalculateTotalSpaceForChanges.
        NumericUpDown_SpaceForChanges.ReadOnly = True
        CalculateTotalSpaceForChanges()
    End Sub

    Private Sub RadioButton_Total_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton_Total.CheckedChanged

        NumericUpDown_BackupsToRetain.Enabled = False
        NumericUpDown_ChangePerBackup.Enabled = False
        NumericUpDown_SpaceForChanges.ReadOnly = False

        CalculateTotalSpaceForChanges()
    End Sub

    Private Sub NumericUpDown_BackupsToRetain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_BackupsToRetain.ValueChanged
        CalculateTotalSpaceForChanges()
    End Sub

    Private Sub NumericUpDown_ChangePerBackup_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_ChangePerBackup.ValueChanged
        CalculateTotalSpaceForChanges()
    End Sub

    ''' <summary>
    ''' Multiplies change per backup by backups to retain to get the total snapshot percentage.
    ''' Example: 5% at 4 backups gives 20%. Does nothing in Total mode.
    ''' </summary>
    Private Sub CalculateTotalSpaceForChanges()
        If RadioButton_PerBackup.Checked Then
            ' A product over 100, such as 30% at 4 backups (120%), is not allowed, so all three
            ' values are reset to 0 instead.
            If NumericUpDown_ChangePerBackup.Value * NumericUpDown_BackupsToRetain.Value > 100 Then
                NumericUpDown_ChangePerBackup.Value = 0
                NumericUpDown_BackupsToRetain.Value = 0
                NumericUpDown_SpaceForChanges.Value = 0
                Exit Sub
            End If
            NumericUpDown_SpaceForChanges.Value = NumericUpDown_ChangePerBackup.Value * NumericUpDown_BackupsToRetain.Value
            ' The total spinner's own ValueChanged already runs a size update. This call repeats
            ' it, which also covers the case where the total did not change.
            UpdateMe(DoSizeUpdate:=True)

        End If
    End Sub

    Private Sub ComboBox_DestVolume_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox_Volume.DragDrop
        ' DRAG FROM VOLUME TREE NODE

        Dim NewFilerID As Long
        ' A drop carries a tree node. Its ID is taken as a FlexVolID, and the controller is set
        ' from that volume's filer before the volume is selected.
        Dim mySrcTreeNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = DirectCast(e.Data.GetData("Syncfusion.Windows.Forms.Tools.TreeNodeAdv", True), Syncfusion.Windows.Forms.Tools.TreeNodeAdv)
        Dim nodeID As Long = TreeUtils.GetNodeID(mySrcTreeNode)
        NewFilerID = FilerDS.FlexVol.FindByFlexVolID(CInt(nodeID)).FilerID


        ' The controller is cleared first so selecting it again refilters the volume list to hold
        ' the dropped volume.
        ComboBox_Controller.SelectedIndex = -1
        Controller = helper.GetHostnamebyFilerID(NewFilerID)

        ComboBox_Volume.SelectedValue = nodeID

        UpdateMe()


    End Sub
    Private Sub ComboBox_Volume_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox_Volume.DragOver
        'Prevent invalid or unwanted nodes from being dropped onto the destination controller
        Dim ComboBoxTarget As ComboBox = TryCast(sender, ComboBox)
        ' The default effect is None, so a drop is refused unless the node is a Volume. Any error
        ' while reading the drag data leaves it refused.
        e.Effect = DragDropEffects.None
        Try
            Dim SrcTreeNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = DirectCast(e.Data.GetData("Syncfusion.Windows.Forms.Tools.TreeNodeAdv", True), Syncfusion.Windows.Forms.Tools.TreeNodeAdv)

            If Not SrcTreeNode Is Nothing Then


                ' View the source node's tree
                Dim SrcTree As Syncfusion.Windows.Forms.Tools.TreeViewAdv = SrcTreeNode.TreeView


                If CBool(isDroppable(SrcTreeNode, NodeType.Volume)) Then
                    e.Effect = DragDropEffects.Copy
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ComboBox_SrcQtree_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox_Qtree.DragDrop
        Dim NewFilerID As Long
        Dim NewVolumeID As Long
        Dim mySrcTreeNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = DirectCast(e.Data.GetData("Syncfusion.Windows.Forms.Tools.TreeNodeAdv", True), Syncfusion.Windows.Forms.Tools.TreeNodeAdv)
        Dim nodeID As Long = TreeUtils.GetNodeID(mySrcTreeNode)
        ' The dropped qtree's filer, volume and name are applied in that order, because each
        ' picker's list is filtered by the one before it.
        NewVolumeID = FilerDS.Qtree.FindByQtreeID(CInt(nodeID)).VolumeID
        NewFilerID = FilerDS.Qtree.FindByQtreeID(CInt(nodeID)).FilerID

        Controller = helper.GetHostnamebyFilerID(NewFilerID)

        ComboBox_Volume.SelectedValue = NewVolumeID
        QtreeName = FilerDS.Qtree.FindByQtreeID(CInt(nodeID)).Name
        UpdateMe(DoSizeUpdate:=False)


    End Sub

    Private Sub ComboBox_Qtree_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox_Qtree.DragOver
        'Prevent invalid or unwanted nodes from being dropped onto the destination controller
        Dim ComboBoxTarget As ComboBox = TryCast(sender, ComboBox)
        e.Effect = DragDropEffects.None
        Try
            Dim SrcTreeNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = DirectCast(e.Data.GetData("Syncfusion.Windows.Forms.Tools.TreeNodeAdv", True), Syncfusion.Windows.Forms.Tools.TreeNodeAdv)

            If Not SrcTreeNode Is Nothing Then


                ' View the source node's tree
                Dim SrcTree As Syncfusion.Windows.Forms.Tools.TreeViewAdv = SrcTreeNode.TreeView


                If CBool(isDroppable(SrcTreeNode, NodeType.Qtree)) Then

                    e.Effect = DragDropEffects.Copy
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Has no declared return type, so it returns Object and callers wrap it in CBool.
    ''' </summary>
    Private Function isDroppable(ByVal SrcTreeNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv, ByVal myType As NodeType)
        If GetNodeType(SrcTreeNode) = myType Then
            Return True
        End If
        Return False
    End Function

    Private Sub TextBox_MountPoint_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_MountPoint.MouseHover
        ' The tooltip text follows the preset: iGroup and SDU ask for a mount point, and the
        ' Windows presets ask for a drive letter or mount point.
        If RadioButton_iGroup.Checked = True Or RadioButton_SDU.Checked = True Then
            ToolTip1.Show("Input Volume mount point", TextBox_MountPoint)
        ElseIf RadioButton_SDW.Checked = True Or RadioButton_SDW_Cluster.Checked = True Then
            ToolTip1.Show("Input Drive Letter or Volume mount point", TextBox_MountPoint)
        End If
    End Sub

    Private Sub TextBox_MountPoint_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_MountPoint.TextChanged
        UpdateMe(DoSizeUpdate:=False)
    End Sub

    Private Sub NumericUpDown_AllocatedPct_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown_AllocatedPct.ValueChanged
        UpdateMe(DoSizeUpdate:=True)
    End Sub

    Private Sub myLunTable_LUNRowDeleting(ByVal sender As Object, ByVal e As CalreRix.FilerDataSet.LUNRowChangeEvent) Handles myLunTable.LUNRowDeleting
        ' Only a deletion of the row being edited resets the form; deletions of other LUNs are
        ' ignored.
        If CurrentRecordID = e.Row.LUNID Then
            clearform()
        End If
    End Sub
    Private Function validateLUNName() As Boolean

        ' Require a LUN name
        If LUNName.Trim = "" Then
            ErrorProvider1.SetError(TextBox_LUNName, "LUN name is missing")
            Button_Save.Enabled = False
            Return False
        Else
            ErrorProvider1.SetError(TextBox_LUNName, "")
            Return True
        End If

    End Function

#Region "LUN ID"

    Private Sub TextBox_LUNID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_LUNID.TextChanged
        ' The result is ignored here; UpdateMe calls IsLUNIdValid again and uses that result for
        ' the Save state.
        IsLUNIdValid()
        UpdateMe(DoSizeUpdate:=False)

    End Sub

    ''' <summary>
    ''' Accepts an empty box or a number from 0 to 255 and sets or clears the error marker to match.
    ''' Example: "12" passes, "300" fails with "Invalid LUN ID", and "abc" fails as non-numeric.
    ''' </summary>
    Private Function IsLUNIdValid() As Boolean
        If TextBox_LUNID.Text <> "" Then
            If IsNumeric(TextBox_LUNID.Text) Then
                ' Text longer than three characters, such as "1000", is replaced with "255" and
                ' reported invalid. Changing Text raises TextChanged again, which checks the new
                ' "255".
                If TextBox_LUNID.Text.Length > 3 Then
                    TextBox_LUNID.Text = "255"
                    Return False
                End If
                If CInt(TextBox_LUNID.Text) < 0 Then
                    ErrorProvider1.SetError(TextBox_LUNID, "Invalid LUN ID")
                    Return False
                ElseIf CInt(TextBox_LUNID.Text) > 255 Then
                    ErrorProvider1.SetError(TextBox_LUNID, "Invalid LUN ID")
                    Return False
                Else
                    ErrorProvider1.SetError(TextBox_LUNID, "")
                End If
            Else
                ErrorProvider1.SetError(TextBox_LUNID, "Invalid LUN ID")
                Return False
            End If
        Else
            ErrorProvider1.SetError(TextBox_LUNID, "")
        End If
        Return True
    End Function
#End Region

End Class
