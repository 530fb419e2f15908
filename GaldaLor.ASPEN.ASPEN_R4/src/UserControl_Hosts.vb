''' <summary>
''' Edits one host record and one HBA record in the project's FilerDS tables. Every text or
''' selection change calls UpdateMe for the host side or UpdateHBAForm for the HBA side; each
''' recomputes the save button modes and ErrorProvider marks from scratch. The Save buttons call
''' MakeHostDataRows or MakeHBADataRows, which write rows and raise Updated. The two record IDs are
''' shared state: -1 means "add new", and HBA rows attach to whatever host currentHostRecordID
''' names. SetProject must run before anything that touches FilerDS, and ProjectClosedHandler undoes
''' what it sets up.
''' </summary>
Public Class UserControl_Hosts
    Inherits SDSBaseUserControl
    ''' <summary>
    ''' -1 makes a host save create a new row. Otherwise it holds the HostID being edited. It is
    ''' also set by selecting a host in ComboBox_Hostname, so HBA saves attach to that host, and
    ''' after a host save it holds the saved row's HostID.
    ''' </summary>
    Public currentHostRecordID As Long = -1
    ''' <summary>
    ''' -1 means the HBA form adds a new row. A non-negative value makes MakeHBADataRows edit the
    ''' row found by FindByHBA_ID, and excludes that row from the duplicate-name check.
    ''' </summary>
    Public currentHBARecordID As Long = -1


    Public Event Cleared(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Raised after every host or HBA save, including an HBA add that failed with a
    ''' ConstraintException.
    ''' </summary>
    Public Event Updated(ByVal sender As Object, ByVal e As System.EventArgs)

#Region "Properties"
    Public Property HBA_Alias() As String
        Get
            Return TextBox_Alias.Text
        End Get
        Set(ByVal strAlias As String)
            TextBox_Alias.Text = strAlias
        End Set
    End Property


    Public Property Hostname() As String
        Get
            Return TextBox_Hostname.Text
        End Get
        Set(ByVal value As String)
            TextBox_Hostname.Text = value
        End Set
    End Property

    Public Property OS() As String
        Get
            Return CalreRix.ASPEN_Util.GetComboBoxValue(ComboBox_OS, Nothing)
        End Get
        Set(ByVal value As String)
            CalreRix.ASPEN_Util.SetComboBoxValue(ComboBox_OS, value)
        End Set
    End Property

    Public Property HBAName() As String
        Get
            Return TextBox_HBAName.Text
        End Get
        Set(ByVal value As String)
            TextBox_HBAName.Text = value
        End Set
    End Property

    Public Property Address() As String
        Get
            Return TextBox_Address.Text
        End Get
        Set(ByVal value As String)
            TextBox_Address.Text = value
        End Set
    End Property

    Public Property Firmware() As String
        Get
            Return TextBox_Firmware.Text
        End Get
        Set(ByVal value As String)
            TextBox_Firmware.Text = value
        End Set
    End Property

    Public Property Driver() As String
        Get
            Return TextBox_Driver.Text
        End Get
        Set(ByVal value As String)
            TextBox_Driver.Text = value
        End Set
    End Property

    Public Property MultipathDriver() As String
        Get
            Return TextBox_Multipath.Text
        End Get
        Set(ByVal value As String)
            TextBox_Multipath.Text = value
        End Set
    End Property

    Public Property HBAModel() As String
        Get
            Return TextBox_HBAModel.Text
        End Get
        Set(ByVal Model As String)
            TextBox_HBAModel.Text = Model
        End Set
    End Property

    Public Property HBAManufacturer() As String
        Get
            Return TextBox_HBAManufacturer.Text
        End Get
        Set(ByVal Manufacturer As String)
            TextBox_HBAManufacturer.Text = Manufacturer
        End Set
    End Property

    Public Property SnapDriveSvcAccount() As String
        Get
            Return TextBox_SnapDriveSvcAccount.Text
        End Get
        Set(ByVal Manufacturer As String)
            TextBox_SnapDriveSvcAccount.Text = Manufacturer
        End Set
    End Property

    Public Property IPAddress() As String
        Get
            Return TextBox_IPAddress.Text
        End Get
        Set(ByVal Manufacturer As String)
            TextBox_IPAddress.Text = Manufacturer
        End Set
    End Property

    Public Property ClusterGroup() As String
        Get
            Return TextBox_ClusterGroup.Text
        End Get
        Set(ByVal value As String)
            TextBox_ClusterGroup.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Maps the radio buttons to the transport strings stored in the HBA Transport column. The
    ''' getter falls back to "fcp" when none is checked. The setter ignores any other string, so an
    ''' unknown value such as "FC" leaves the previous selection in place.
    ''' </summary>
    Public Property HBAType() As String
        Get
            If RadioButton_FCP.Checked Then
                Return "fcp"
            ElseIf RadioButton_iSCSI.Checked Then
                Return "iscsi"
            ElseIf RadioButton_iSCSI_SW.Checked Then
                Return "iscsi-sw"
            End If

            Return "fcp"
        End Get
        Set(ByVal value As String)
            Select Case value
                Case "fcp"
                    RadioButton_FCP.Checked = True
                Case "iscsi"
                    RadioButton_iSCSI.Checked = True
                Case "iscsi-sw"
                    RadioButton_iSCSI_SW.Checked = True
            End Select
        End Set
    End Property

    Public Property HBAHostname() As String
        Get
            Return CalreRix.ASPEN_Util.GetComboBoxValue(Me.ComboBox_Hostname, "Hostname")
        End Get
        Set(ByVal Hostname As String)
            CalreRix.ASPEN_Util.SetComboBoxValue(Me.ComboBox_Hostname, Hostname)
        End Set
    End Property

#End Region

#Region "Public Functions"

    Public Sub FocusHostnameField()
        TextBox_Hostname.Focus()
    End Sub

    Public Sub FocusHBANameField()
        TextBox_HBAName.Focus()
    End Sub

#End Region

#Region "Public RadioButtons"

    ''' <summary>
    ''' Recomputes the HBA side. The save button is first set to Save_New or Normal, and each later
    ''' failing check overrides it with a DuplicateItem mode, so the checks must stay after the base
    ''' mode. Whichever call comes last decides the button's state.
    ''' </summary>
    Private Sub UpdateHBAForm()
        Dim SetReadonly As Boolean = False

        If RadioButton_FCP.Checked Then
            Label_Address.Text = "WWPN"
        ElseIf RadioButton_iSCSI.Checked Then
            Label_Address.Text = "IQN Address"
        ElseIf RadioButton_iSCSI_SW.Checked Then
            Label_Address.Text = "IQN Address"
            SetReadonly = True
        End If

        ' A software initiator has no adapter model, so the model box is disabled for it.
        TextBox_HBAModel.Enabled = Not SetReadonly

        ' Validata HBA controls to enable the Save/Add button
        If currentHBARecordID < 0 Then  ' For Add
            CalreRix.ASPEN_Util.UpdateSaveButton(Button_Save_HBA, CalreRix.ASPEN_Util.SaveMode.Save_New, "")
        Else
            CalreRix.ASPEN_Util.UpdateSaveButton(Button_Save_HBA, CalreRix.ASPEN_Util.SaveMode.Normal, "")
        End If

        If HBAName <> "" Then
            ' Looks for another HBA on the same host with the same description. Single quotes are
            ' doubled for the DataTable filter expression, so the name O'Neil becomes 'O''Neil'.
            If FilerDS.HBA.Select("HostID = " & currentHostRecordID & " AND HBA_ID <> " & currentHBARecordID & " AND HBADescription = '" & HBAName.Replace("'", "''") & "'").Length > 0 Then
                ErrorProvider1.SetError(TextBox_HBAName, "Duplicate HBA Name for this host")
                CalreRix.ASPEN_Util.UpdateSaveButton(Button_Save_HBA, IIf(currentHBARecordID < 0, CalreRix.ASPEN_Util.SaveMode.DuplicateItem_New, CalreRix.ASPEN_Util.SaveMode.DuplicateItem), "")
            Else
                ErrorProvider1.SetError(TextBox_HBAName, "")
            End If
        Else
            ' An empty name blocks saving through the same duplicate mode.
            CalreRix.ASPEN_Util.UpdateSaveButton(Button_Save_HBA, IIf(currentHBARecordID < 0, CalreRix.ASPEN_Util.SaveMode.DuplicateItem_New, CalreRix.ASPEN_Util.SaveMode.DuplicateItem), "")
        End If

        ' In advanced mode an address is also required.
        If CalreRix.SDS_Globals.Feature_Advanced And Address = "" Then
            CalreRix.ASPEN_Util.UpdateSaveButton(Button_Save_HBA, IIf(currentHBARecordID < 0, CalreRix.ASPEN_Util.SaveMode.DuplicateItem_New, CalreRix.ASPEN_Util.SaveMode.DuplicateItem), "")
        End If


        ' The alias uses the host form's Hostname text, not the HBA hostname combo: "db01" and
        ' "nic0" give "SRV_db01_nic0".
        If Not Hostname = "" AndAlso Not HBAName = "" Then
            HBA_Alias = "SRV_" & Hostname & "_" & HBAName
        Else
            HBA_Alias = ""
        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both for the button being unchecked and for the one being checked, so
    ''' UpdateHBAForm runs twice per switch. This is harmless because it recomputes everything.
    ''' </summary>
    Private Sub RadioButton_FCP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_FCP.CheckedChanged
        UpdateHBAForm()
    End Sub

    Private Sub RadioButton_iSCSI_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_iSCSI.CheckedChanged
        UpdateHBAForm()
    End Sub

    Private Sub RadioButton_iSCSI_SW_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_iSCSI_SW.CheckedChanged
        UpdateHBAForm()
    End Sub

#End Region


#Region "Populate from row"
    ''' <summary>
    ''' Loads a host row into the host fields. OS is set before the SnapDrive combo because the OS
    ''' handler clears that combo for non-Windows systems. The combo is set before the service
    ''' account because its handler blanks the account unless version 5 is selected.
    ''' </summary>
    Public Sub Populate(ByVal row As CalreRix.FilerDataSet.HostRow)
        Hostname = row.Hostname
        OS = row.OS
        Firmware = ""
        ClusterGroup = row.ClusterGroup
        ' Uses the stored version when present. Without one, a non-empty service account implies
        ' version 5; otherwise nothing is selected.
        If Not row.IsSnapDriveNull() Then
            ComboBox_SnapDriveVersion.SelectedItem = row.SnapDrive
        ElseIf Not row.IsSnapDriveSvcAccountNull Then
            If row.SnapDriveSvcAccount = "" Then
                ComboBox_SnapDriveVersion.SelectedIndex = -1
            Else
                ComboBox_SnapDriveVersion.SelectedItem = "SnapDrive for Windows 5"
            End If
        Else
            ComboBox_SnapDriveVersion.SelectedIndex = -1
        End If
        SnapDriveSvcAccount = row.SnapDriveSvcAccount
        IPAddress = row.IPAddress

        CalreRix.ASPEN_Util.UpdateSaveButton(Button_SaveHost, CalreRix.ASPEN_Util.SaveMode.DuplicateItem, "")

    End Sub

    ''' <summary>
    ''' Loads an HBA row. Its HostID must exist in FilerDS.Host, since both lookups dereference the
    ''' found row. Setting ComboBox_Hostname fires its handler, which points currentHostRecordID at
    ''' that host. currentHBARecordID is not changed here.
    ''' </summary>
    Public Sub PopulateHBA(ByVal row As CalreRix.FilerDataSet.HBARow)
        Hostname = FilerDS.Host.FindByHostID(row.HostID).Hostname
        CalreRix.ASPEN_Util.SetComboBoxValue(Me.ComboBox_Hostname, Hostname)
        OS = FilerDS.Host.FindByHostID(row.HostID).OS
        HBAName = row.HBADescription
        Firmware = row.Firmware
        Driver = row.Driver
        HBAType = row.Transport
        MultipathDriver = row.MultipathDriver
        Address = row.Address
        HBAManufacturer = row.Manufacturer
        HBAModel = row.Model
    End Sub

#End Region

#Region "Make Hosts/HBA Rows"
    ''' <summary>
    ''' Recomputes the host save button, the HBA save button and the error marks. The IP check must
    ''' stay last because an empty IP address exits early.
    ''' </summary>
    Private Sub UpdateMe()
        If currentHostRecordID < 0 Then
            CalreRix.ASPEN_Util.UpdateSaveButton(Button_SaveHost, CalreRix.ASPEN_Util.SaveMode.Save_New, "")
        Else
            CalreRix.ASPEN_Util.UpdateSaveButton(Button_SaveHost, CalreRix.ASPEN_Util.SaveMode.Normal, "")
        End If

        If Hostname <> "" Then
            ' The duplicate check applies only when adding a host. Editing an existing host never
            ' flags its name, even if another host has the same one.
            If FilerDS.Host.Select("Hostname = '" & Hostname.Replace("'", "''") & "'").Length > 0 AndAlso currentHostRecordID < 0 Then
                ErrorProvider1.SetError(TextBox_Hostname, "Duplicate Hostname")
                CalreRix.ASPEN_Util.UpdateSaveButton(Button_SaveHost, IIf(currentHostRecordID < 0, CalreRix.ASPEN_Util.SaveMode.DuplicateItem_New, CalreRix.ASPEN_Util.SaveMode.DuplicateItem), "")
            Else
                ErrorProvider1.SetError(TextBox_Hostname, "")
            End If
        Else
            CalreRix.ASPEN_Util.UpdateSaveButton(Button_SaveHost, IIf(currentHostRecordID < 0, CalreRix.ASPEN_Util.SaveMode.DuplicateItem_New, CalreRix.ASPEN_Util.SaveMode.DuplicateItem), "")
        End If

        ' SelectedItem is Nothing when no version is chosen, so the account is required only for
        ' version 5.
        If SnapDriveSvcAccount = "" And ComboBox_SnapDriveVersion.SelectedItem = "SnapDrive for Windows 5" Then
            ErrorProvider1.SetError(TextBox_SnapDriveSvcAccount, "SnapDrive Service Account is missing.")

            CalreRix.ASPEN_Util.UpdateSaveButton(Button_SaveHost, IIf(currentHostRecordID < 0, CalreRix.ASPEN_Util.SaveMode.DuplicateItem_New, CalreRix.ASPEN_Util.SaveMode.DuplicateItem), "")
        Else
            ErrorProvider1.SetError(TextBox_SnapDriveSvcAccount, "")
        End If

        ' Validata HBA controls to enable the Save/Add button
        If currentHBARecordID < 0 Then  ' For Add
            CalreRix.ASPEN_Util.UpdateSaveButton(Button_Save_HBA, CalreRix.ASPEN_Util.SaveMode.Save_New, "")
        Else
            CalreRix.ASPEN_Util.UpdateSaveButton(Button_Save_HBA, CalreRix.ASPEN_Util.SaveMode.Normal, "")
        End If

        ' Unlike UpdateHBAForm, this requires an address regardless of Feature_Advanced. The HBA
        ' button reflects whichever of the two methods ran last.
        If HBAName = "" Or Address = "" Then
            CalreRix.ASPEN_Util.UpdateSaveButton(Button_Save_HBA, IIf(currentHBARecordID < 0, CalreRix.ASPEN_Util.SaveMode.DuplicateItem_New, CalreRix.ASPEN_Util.SaveMode.DuplicateItem), "")

        End If

        If RadioButton_FCP.Checked Then
            Label_Address.Text = "WWPN"
        End If

        ' IPAdress Validation
        ErrorProvider1.SetError(TextBox_IPAddress, "")

        If IPAddress = "" Then
            Exit Sub
        End If

        ' A valid result is written back, so the box shows the form GetValidIPAddress returns.
        ' This does not re-enter UpdateMe because only the box's Leave event is handled.
        Dim IPAddr As String = CalreRix.ASPEN_Util.GetValidIPAddress(IPAddress)

        If String.IsNullOrEmpty(IPAddr) Then
            CalreRix.ASPEN_Util.UpdateSaveButton(Button_SaveHost, IIf(currentHostRecordID < 0, CalreRix.ASPEN_Util.SaveMode.DuplicateItem_New, CalreRix.ASPEN_Util.SaveMode.DuplicateItem), "")

            ErrorProvider1.SetError(TextBox_IPAddress, "Invalid IP address")

        Else
            ' Remove the errorprovider icon if valid IP
            TextBox_IPAddress.Text = IPAddr
            ErrorProvider1.SetError(TextBox_IPAddress, "")
        End If


    End Sub

    ''' <summary>
    ''' Creates a new host row or edits the one found by currentHostRecordID, then records its
    ''' HostID. The HostID is read after AddHostRow so any key the table assigns on add is captured.
    ''' UpdateMe then runs with that ID, so the duplicate-hostname check no longer applies.
    ''' </summary>
    Private Sub MakeHostDataRows()
        Dim row As CalreRix.FilerDataSet.HostRow
        If currentHostRecordID < 0 Then
            row = FilerDS.Host.NewHostRow
        Else
            row = FilerDS.Host.FindByHostID(currentHostRecordID)
            row.BeginEdit()
        End If
        row.Hostname = Hostname
        row.OS = OS
        ' Cluster groups are kept only for Windows: "Windows 2008" matches the pattern, "Solaris"
        ' stores Nothing.
        If OS Like "Windows*" AndAlso Not ClusterGroup = "" Then
            row.ClusterGroup = ClusterGroup
        Else
            row.ClusterGroup = Nothing
        End If

        row.SnapDrive = ComboBox_SnapDriveVersion.SelectedItem
        row.SnapDriveSvcAccount = SnapDriveSvcAccount
        row.IPAddress = IPAddress

        If currentHostRecordID < 0 Then
            FilerDS.Host.AddHostRow(row)
        Else
            row.EndEdit()
            ' AcceptChanges leaves the edited row marked unchanged in the dataset.
            row.AcceptChanges()
        End If
        currentHostRecordID = row.HostID
        UpdateMe()
        ' Inform owner
        RaiseEvent Updated(Me, Nothing)
    End Sub

    ''' <summary>
    ''' Writes the HBA form into a new or existing row under currentHostRecordID. A
    ''' ConstraintException from the add, or the InvalidConstraintException of a HostID with no
    ''' matching host, is reported in a message box and the row is not added. An existing row is changed in place and then accepted.
    ''' </summary>
    Private Sub MakeHBADataRows()
        Dim row As CalreRix.FilerDataSet.HBARow
        If currentHBARecordID < 0 Then
            row = FilerDS.HBA.NewHBARow
        Else
            row = FilerDS.HBA.FindByHBA_ID(currentHBARecordID)
        End If
        row.HBADescription = HBAName
        row.HostID = currentHostRecordID
        row.Firmware = Firmware
        row.Driver = Driver
        row.MultipathDriver = MultipathDriver
        row.Transport = HBAType
        row.Address = Address
        row.Model = HBAModel
        row.Manufacturer = HBAManufacturer

        Try
            If currentHBARecordID < 0 Then
                FilerDS.HBA.AddHBARow(row)
                ' Clearing the name runs UpdateHBAForm, which blocks an immediate second add of
                ' the same entry.
                HBAName = ""
                currentHostRecordID = row.HostID
            Else
                row.AcceptChanges()
            End If
        Catch ex As System.Data.ConstraintException
            MsgBox("Host this HBA is destined for does not exist.  Was it deleted?" & vbLf & "HBA information not saved.", MsgBoxStyle.Exclamation, "HBA Information Not Saved")
        Catch ex As System.Data.InvalidConstraintException
            MsgBox("Host this HBA is destined for does not exist.  Was it deleted?" & vbLf & "HBA information not saved.", MsgBoxStyle.Exclamation, "HBA Information Not Saved")
        End Try

        ' Inform owner
        RaiseEvent Updated(Me, Nothing)
    End Sub

#End Region

#Region "Button Hanadlers"
    ''' <summary>
    ''' An empty hostname is ignored whatever the button state. After saving, the button drops to
    ''' DuplicateItem mode until a field changes.
    ''' </summary>
    Private Sub Button_SaveHost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_SaveHost.Click
        If TextBox_Hostname.Text = "" Then Exit Sub

        MakeHostDataRows()
        CalreRix.ASPEN_Util.UpdateSaveButton(Button_SaveHost, CalreRix.ASPEN_Util.SaveMode.DuplicateItem, "")
    End Sub

    ''' <summary>
    ''' Only resets the record ID and these fields. Cluster group and SnapDrive version are not
    ''' cleared directly here.
    ''' </summary>
    Private Sub Button_Host_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Host_Clear.Click
        currentHostRecordID = -1
        Hostname = ""
        OS = ""
        SnapDriveSvcAccount = ""
        IPAddress = ""
        UpdateMe()

    End Sub

    ''' <summary>
    ''' Model and manufacturer are left as they were, and the host form's service account is also
    ''' cleared. Setting the index to -1 leaves currentHostRecordID unchanged because the combo
    ''' handler ignores an empty selection.
    ''' </summary>
    Private Sub Button_HBA_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_HBA_Clear.Click
        currentHBARecordID = -1
        HBAType = "fcp"
        HBAName = ""
        Address = ""
        Driver = ""
        MultipathDriver = ""
        Firmware = ""
        SnapDriveSvcAccount = ""
        ComboBox_Hostname.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' After an HBA save, it is the host form's button that is set to DuplicateItem mode.
    ''' </summary>
    Private Sub Button_Save_HBA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Save_HBA.Click
        MakeHBADataRows()
        CalreRix.ASPEN_Util.UpdateSaveButton(Button_SaveHost, CalreRix.ASPEN_Util.SaveMode.DuplicateItem, "")

    End Sub

#End Region

#Region "TextBoxes"
    Private Sub TextBox_Hostname_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Hostname.TextChanged
        UpdateMe()
    End Sub

    ''' <summary>
    ''' Windows systems enable the SnapDrive and cluster fields; other systems clear and disable
    ''' them. Clearing the SnapDrive selection fires that combo's handler, which blanks the service
    ''' account.
    ''' </summary>
    Private Sub ComboBox_OS_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_OS.SelectedIndexChanged
        Dim IsWindows As Boolean = False
        If OS Like "Windows*" Then
            IsWindows = True
            ComboBox_SnapDriveVersion.Enabled = True
        Else
            ComboBox_SnapDriveVersion.SelectedIndex = -1
            ComboBox_SnapDriveVersion.Enabled = False
        End If

        If Not IsWindows Then
            TextBox_ClusterGroup.Text = ""
        End If

        TextBox_ClusterGroup.Enabled = IsWindows
        Label_ClusterGroup.Enabled = IsWindows
        Label_SnapDriveAccount.Enabled = IsWindows
        TextBox_SnapDriveSvcAccount.Enabled = IsWindows
        UpdateMe()


    End Sub

    Private Sub TextBox_Address_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Address.TextChanged
        UpdateHBAForm()

    End Sub

    Private Sub TextBox_HBAName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_HBAName.TextChanged
        UpdateHBAForm()

    End Sub

    Private Sub TextBox_SnapDriveSvcAccount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_SnapDriveSvcAccount.TextChanged
        ErrorProvider1.SetError(TextBox_SnapDriveSvcAccount, "")
        UpdateMe()
    End Sub

    Private Sub TextBox_ClusterGroup_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_ClusterGroup.TextChanged
        UpdateMe()
    End Sub

    Private Sub TextBox_HBAModel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_HBAModel.TextChanged
    End Sub


#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Binds the hostname combo to the Host table, with HostID as the value read by its handler.
    ''' The InitializationComplete subscription is removed in ProjectClosedHandler, so reopening
    ''' projects does not stack handlers.
    ''' </summary>
    Public Overrides Sub SetProject(ByRef proj As CalreRix.SDSProject)
        MyBase.SetProject(proj)
        ComboBox_Hostname.DataSource = FilerDS.Host
        ComboBox_Hostname.DisplayMember = "Hostname"
        ComboBox_Hostname.ValueMember = "HostID"

        AddHandler project.InitializationComplete, AddressOf AppInitDone
    End Sub

    Private Sub ComboBox_Hostname_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Hostname.SelectedIndexChanged
        If Not ComboBox_Hostname.SelectedItem Is Nothing Then
            ' SelectedValue is the bound HostID; this assignment makes later HBA saves target that
            ' host.
            currentHostRecordID = CType(ComboBox_Hostname.SelectedValue, Long)
        End If
    End Sub

    Private Sub AppInitDone(ByVal sender As Object, ByVal e As EventArgs)
        ' Binding may auto-select the first host; this clears that selection once the project has
        ' finished loading.
        ComboBox_Hostname.SelectedIndex = -1
    End Sub

    Private Sub UserControl_Hosts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If CalreRix.SDS_Globals.Feature_Advanced Then
            ' The bold label marks the address as required in advanced mode, matching the check in
            ' UpdateHBAForm.
            Label_Address.Font = New Font(Label_Address.Font, FontStyle.Bold)
        Else
            Label_Address.Font = New Font(Label_Address.Font, FontStyle.Regular)
        End If
    End Sub

    ''' <summary>
    ''' Only version 5 takes a service account. Any other choice, including none, clears and
    ''' disables it.
    ''' </summary>
    Private Sub ComboBox_SnapDriveVersion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_SnapDriveVersion.SelectedIndexChanged
        If ComboBox_SnapDriveVersion.SelectedItem = "SnapDrive for Windows 5" Then
            TextBox_SnapDriveSvcAccount.Enabled = True
        Else
            TextBox_SnapDriveSvcAccount.Text = ""
            TextBox_SnapDriveSvcAccount.Enabled = False
        End If

        UpdateMe()
    End Sub

    ''' <summary>
    ''' Reuses both Clear handlers so no record IDs or field values carry over to the next project.
    ''' </summary>
    Protected Overrides Sub ProjectClosedHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.ProjectClosedHandler(sender, e)
        Button_Host_Clear_Click(sender, e)
        Button_HBA_Clear_Click(sender, e)
        RemoveHandler project.InitializationComplete, AddressOf AppInitDone
    End Sub

    ''' <summary>
    ''' The IP address is validated when focus leaves the box rather than on each keystroke, because
    ''' UpdateMe may rewrite the text.
    ''' </summary>
    Private Sub TextBox_IPAddress_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_IPAddress.Leave
        UpdateMe()
    End Sub

End Class
