Imports CalreRix

''' <summary>
''' Edits one NetworkInterface or VIF row of FilerDS. A Populate overload loads a row into the
''' boxes. The input handlers call UpdateMe, which sets the Save button's mode and checks the IP
''' address. Save calls MakeDataRows to write the boxes back into the row.
''' </summary>
Public Class UserControl_Network
    Inherits GaldaLor.ASPEN.ASPEN_R4.SDSBaseUserControl

#Region "Properties"
    ''' <summary>
    ''' A negative ID means a new record: UpdateMe then uses SaveAddNew mode, and MakeDataRows
    ''' creates a row instead of looking one up.
    ''' </summary>
    Public CurrentRecordID As Long = -1
    ''' <summary>
    ''' Chooses the table: VIFType goes to the VIF table, Network or Partner interface types add or
    ''' edit NetworkInterface rows, and EthernetPortType only edits an existing NetworkInterface
    ''' row.
    ''' </summary>
    Public CurrentRecordType As CalreRix.SDS_Globals.NodeType
    ''' <summary>
    ''' While True, the TextChanged and SelectedIndexChanged handlers return at once, so setting the
    ''' boxes in Populate does not start dirty checks against a half-loaded form. The Leave handlers
    ''' do not check it.
    ''' </summary>
    Public isPopulating As Boolean = False

    Public Property Controller As String
        Get
            ' Reads the "Hostname" column of the selected Filer row, the column SetProject uses as
            ' DisplayMember.
            Return CalreRix.ASPEN_Util.GetComboBoxValue(ComboBox_Controller, "Hostname")
        End Get
        Set(value As String)
            CalreRix.ASPEN_Util.SetComboBoxValue(ComboBox_Controller, value)
        End Set
    End Property

    Public Property IPAddress As String
        Get
            Return TextBox_IPAddress.Text.ToString
        End Get
        Set(value As String)
            TextBox_IPAddress.Text = value
        End Set
    End Property

    Public Property InterfaceName As String
        Get
            Return TextBox_InterfaceName.Text.ToString
        End Get
        Set(value As String)
            TextBox_InterfaceName.Text = value
        End Set
    End Property

    Public Property Netmask As String
        Get
            Return TextBox_Netmask.Text.ToString
        End Get
        Set(value As String)
            ' Any exception from setting the text goes to HandleEx instead of up to the caller, so
            ' Populate carries on with the other fields.
            Try
                TextBox_Netmask.Text = value
            Catch ex As Exception
                CalreRix.ASPEN_Util.HandleEx(ex)
            End Try
        End Set
    End Property

    Public Property PartnerAddress As String
        Get
            Return TextBox_PartnerAddress.Text.ToString
        End Get
        Set(value As String)
            TextBox_PartnerAddress.Text = value
        End Set
    End Property


#End Region


#Region "Populate"

    ''' <summary>
    ''' The partner box is enabled only for a clustered storage system and a type other than
    ''' Ethernet port. When it is disabled, its text is emptied instead of loaded from the row.
    ''' </summary>
    Public Sub Populate(ByVal myrow As CalreRix.FilerDataSet.NetworkInterfaceRow)
        isPopulating = True
        CurrentRecordID = myrow.IfaceID
        CurrentRecordType = myrow.InterfaceType
        Me.InterfaceName = myrow.Name
        Me.Netmask = myrow.Netmask
        ' The filer row is looked up by FilerID, and SetComboBoxValue then selects the combo item
        ' that matches its Hostname.
        Me.Controller = FilerDS.Filer.FindByFilerID(myrow.FilerID).Hostname
        Me.IPAddress = myrow.IPAddress

        ' Example: Clustered True with EthernetPortType gives False, so the partner box is
        ' disabled and emptied.
        TextBox_PartnerAddress.Enabled = isPartnerAddressEnabled(myrow.FilerRow.StorageSystemRow.Clustered, myrow.InterfaceType)

        If TextBox_PartnerAddress.Enabled = True Then
            Me.PartnerAddress = myrow.PartnerAddress
        Else
            TextBox_PartnerAddress.Text = ""
        End If
        ' This must run after the partner box's Enabled is set, because it can disable that box
        ' again for VIF members.
        HandleEthernetIPAddress(myrow)
        isPopulating = False

        ' The form now matches the row, so the button goes back to plain Save mode.
        CalreRix.ASPEN_Util.UpdateSaveButton(Button_Save, CalreRix.ASPEN_Util.SaveMode.Save, "")
    End Sub

    Public Sub Populate(ByVal myrow As CalreRix.FilerDataSet.VIFRow)
        isPopulating = True
        CurrentRecordID = myrow.VIF_ID
        ' The type is fixed to VIFType, so UpdateMe and MakeDataRows read and write the VIF table
        ' for this record.
        CurrentRecordType = CalreRix.SDS_Globals.NodeType.VIFType
        Me.InterfaceName = myrow.Name
        TextBox_PartnerAddress.Enabled = myrow.FilerRow.StorageSystemRow.Clustered

        Me.PartnerAddress = myrow.PartnerAddress
        Me.Netmask = myrow.Netmask
        Me.Controller = myrow.FilerRow.Hostname
        Me.IPAddress = myrow.IPAddress
        ' All three address boxes are enabled for a VIF. This also re-enables boxes that
        ' HandleEthernetIPAddress disabled during an earlier NetworkInterface Populate.
        TextBox_PartnerAddress.Enabled = True
        TextBox_IPAddress.Enabled = True
        TextBox_Netmask.Enabled = True
        isPopulating = False

        CalreRix.ASPEN_Util.UpdateSaveButton(Button_Save, CalreRix.ASPEN_Util.SaveMode.Save, "")
    End Sub

#End Region


#Region "Update Me"

    'Manage Save button based on whether form is in state ready to save
    '(Do not call MakeDataRows in this function!)
    Private Sub UpdateMe()

        'Avoids saving recordset that has an invalid state
        If Controller = "" Or InterfaceName = "" Then
            ' IIf evaluates both branches and returns Object, hence the CType. A new record (ID
            ' below zero) gets SaveAddNew and an existing one gets Save. The method returns before
            ' IP validation.
            CalreRix.ASPEN_Util.UpdateSaveButton(Button_Save, CType(IIf(CurrentRecordID < 0, CalreRix.ASPEN_Util.SaveMode.SaveAddNew, CalreRix.ASPEN_Util.SaveMode.Save), ASPEN_Util.SaveMode), "")
            Exit Sub
        End If

        ' The dirty check runs only for existing records. A new record keeps whatever button mode
        ' was set before.
        If CurrentRecordID >= 0 Then
            Dim ni As FilerDataSet.NetworkInterfaceRow
            Dim isdirty As Boolean = False

            If CurrentRecordType = CalreRix.SDS_Globals.NodeType.VIFType Then
                Dim vif As FilerDataSet.VIFRow = FilerDS.VIF.FindByVIF_ID(CurrentRecordID)
                If (vif.Name <> Me.InterfaceName) Or (vif.IPAddress <> Me.IPAddress) _
                    Or (vif.PartnerAddress <> Me.PartnerAddress) _
                    Or (vif.Netmask <> Me.Netmask) Then
                    isdirty = True
                End If
            Else
                ni = FilerDS.NetworkInterface.FindByIfaceID(CurrentRecordID)
                If (ni.Name <> Me.InterfaceName) Or (ni.IPAddress <> Me.IPAddress) _
                    Or (ni.PartnerAddress <> Me.PartnerAddress) _
                    Or (ni.Netmask <> Me.Netmask) Then
                    isdirty = True
                End If
            End If

            If isdirty Then
                CalreRix.ASPEN_Util.UpdateSaveButton(Button_Save, CalreRix.ASPEN_Util.SaveMode.Update, "")
            Else
                CalreRix.ASPEN_Util.UpdateSaveButton(Button_Save, CalreRix.ASPEN_Util.SaveMode.Save, "")
            End If
        End If

        ' Clears the previous error first, so an emptied box loses a stale message before the
        ' early exit below.
        ErrorProvider1.SetError(TextBox_IPAddress, "")

        'Only validate (or convert (or do anything to) if something was actually entered, don't fix non-entries
        If Me.IPAddress = "" Then Exit Sub

        ' GetValidIPAddress returns an empty string when the input is rejected, otherwise a value
        ' that is written back into the box. Writing it raises TextChanged, which runs UpdateMe
        ' again unless isPopulating is set.
        Dim ipaddr As String = CalreRix.ASPEN_Util.GetValidIPAddress(Me.IPAddress)
        If String.IsNullOrEmpty(ipaddr) Then
            ' An invalid address overrides the Update mode set above and shows the error.
            CalreRix.ASPEN_Util.UpdateSaveButton(Button_Save, CType(IIf(CurrentRecordID < 0, CalreRix.ASPEN_Util.SaveMode.SaveAddNew, CalreRix.ASPEN_Util.SaveMode.Save), ASPEN_Util.SaveMode), "")
            ErrorProvider1.SetError(TextBox_IPAddress, "Invalid IP address")
        Else
            TextBox_IPAddress.Text = ipaddr
            ErrorProvider1.SetError(TextBox_IPAddress, "")
        End If

    End Sub

    ''' <summary>
    ''' New rows come from New...Row and are then added to their table. Existing rows are changed
    ''' between BeginEdit and EndEdit, and AcceptChanges then commits the row, so its RowState
    ''' returns to Unchanged.
    ''' </summary>
    Private Sub MakeDataRows()
        Dim vif As FilerDataSet.VIFRow
        Dim ni As FilerDataSet.NetworkInterfaceRow


        If CurrentRecordType = CalreRix.SDS_Globals.NodeType.VIFType Then
            If CurrentRecordID < 0 Then
                vif = FilerDS.VIF.NewVIFRow
            Else
                vif = FilerDS.VIF.FindByVIF_ID(CurrentRecordID)
                vif.BeginEdit()
            End If
            vif.Name = InterfaceName
            vif.IPAddress = IPAddress
            vif.Netmask = Netmask
            vif.PartnerAddress = PartnerAddress
            If CurrentRecordID < 0 Then
                FilerDS.VIF.AddVIFRow(vif)
            Else
                vif.EndEdit()
                vif.AcceptChanges()
            End If
        ElseIf CurrentRecordType = CalreRix.SDS_Globals.NodeType.NetworkInterfaceType Or CurrentRecordType = CalreRix.SDS_Globals.NodeType.PartnerInterfaceType Then
            If CurrentRecordID < 0 Then
                ni = FilerDS.NetworkInterface.NewNetworkInterfaceRow
            Else
                ni = FilerDS.NetworkInterface.FindByIfaceID(CurrentRecordID)
                ni.BeginEdit()
            End If
            ' The name is copied for a new row, or when the row's own InterfaceType is VIFType.
            ' Otherwise an existing row keeps its existing name.
            If CurrentRecordID < 0 OrElse ni.InterfaceType = CalreRix.SDS_Globals.NodeType.VIFType Then
                ni.Name = InterfaceName
            End If
            ni.IPAddress = IPAddress
            ni.Netmask = Netmask
            ni.PartnerAddress = PartnerAddress
            If CurrentRecordID < 0 Then
                FilerDS.NetworkInterface.AddNetworkInterfaceRow(ni)
            Else
                ni.EndEdit()
                ni.AcceptChanges()
            End If
        ElseIf CurrentRecordType = CalreRix.SDS_Globals.NodeType.EthernetPortType Then
            ' Ethernet ports are only edited, never added. Only the IP address and netmask are
            ' written; the name and partner address stay as they are.
            ni = FilerDS.NetworkInterface.FindByIfaceID(CurrentRecordID)
            ni.BeginEdit()
            ni.IPAddress = IPAddress
            ni.Netmask = Netmask
            ni.EndEdit()
            ni.AcceptChanges()
        End If
    End Sub

#End Region


#Region "User Input Event Handlers"

    Private Sub ComboBox_Controller_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboBox_Controller.SelectedIndexChanged
        ' Skips the event while Populate is setting the controller.
        If isPopulating Then Exit Sub
        UpdateMe()
    End Sub

    Private Sub TextBox_InterfaceName_TextChanged(sender As Object, e As System.EventArgs) Handles TextBox_InterfaceName.TextChanged
        If isPopulating Then Exit Sub
        UpdateMe()
    End Sub

    ''' <summary>
    ''' Runs on every focus loss, even during Populate, so a typed address is checked again when the
    ''' user leaves the box.
    ''' </summary>
    Private Sub TextBox_IPAddress_Leave(sender As Object, e As System.EventArgs) Handles TextBox_IPAddress.Leave
        UpdateMe()
    End Sub

    Private Sub TextBox_IPAddress_TextChanged(sender As Object, e As System.EventArgs) Handles TextBox_IPAddress.TextChanged
        If isPopulating Then Exit Sub
        UpdateMe()
    End Sub

    Private Sub TextBox_Netmask_Leave(sender As Object, e As System.EventArgs) Handles TextBox_Netmask.Leave
        If Me.Netmask = "" Then Exit Sub

        Dim tmpNetmask As String = Me.Netmask
        Dim addr As System.Net.IPAddress
        addr = Nothing
        If Not System.Net.IPAddress.TryParse(tmpNetmask, addr) Then
            CalreRix.ASPEN_Util.UpdateSaveButton(Button_Save, CType(IIf(CurrentRecordID < 0, CalreRix.ASPEN_Util.SaveMode.SaveAddNew, CalreRix.ASPEN_Util.SaveMode.Save), ASPEN_Util.SaveMode), "")
            ErrorProvider1.SetError(TextBox_Netmask, "Invalid Netmask")
        Else
            ErrorProvider1.SetError(TextBox_Netmask, "")
        End If

    End Sub

    Private Sub TextBox_Netmask_TextChanged(sender As Object, e As System.EventArgs) Handles TextBox_Netmask.TextChanged
        If isPopulating Then Exit Sub
        UpdateMe()
    End Sub

    ''' <summary>
    ''' The controller and interface name stay unchanged. Each setter raises TextChanged, which runs
    ''' UpdateMe, and UpdateMe runs once more at the end.
    ''' </summary>
    Private Sub Button_Clear_Click(sender As Object, e As System.EventArgs) Handles Button_Clear.Click

        Me.IPAddress = ""
        Me.Netmask = ""
        Me.PartnerAddress = ""
        UpdateMe()
    End Sub

    Private Sub Button_Save_Click(sender As Object, e As System.EventArgs) Handles Button_Save.Click
        ' The row is written first, so the UpdateMe that follows compares the form against the
        ' saved values and finds no difference. The button is then set to Save regardless.
        MakeDataRows()
        UpdateMe()
        CalreRix.ASPEN_Util.UpdateSaveButton(Button_Save, CalreRix.ASPEN_Util.SaveMode.Save, "")
    End Sub


#End Region


#Region "Other"

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The combo box is bound to the Filer table with Hostname displayed, the same column the
    ''' Controller property reads.
    ''' </summary>
    Public Overrides Sub SetProject(ByRef proj As CalreRix.SDSProject)
        MyBase.SetProject(proj)
        ComboBox_Controller.DataSource = FilerDS.Filer
        ComboBox_Controller.DisplayMember = "Hostname"
    End Sub

    Public Function isPartnerAddressEnabled(ByVal isclustered As Boolean, ByVal interfaceType As Integer) As Boolean 'takes in isClustered property and filers interfacetype to determine if the partnerIPAddress box should be enabled
        ' Returns True only when the system is clustered and the type is not an Ethernet port.
        ' Example: clustered False gives False for every type.
        If isclustered = False Then
            Return False
        End If

        If interfaceType = CalreRix.SDS_Globals.NodeType.EthernetPortType Then
            Return False
        End If

        'everything else...
        Return True

    End Function

    Public Sub HandleEthernetIPAddress(ByVal myrow As CalreRix.FilerDataSet.NetworkInterfaceRow)

        ' A row with vifID of zero or more, other than a partner interface, gets its IP and
        ' netmask boxes disabled and its partner box turned off. Other rows get the IP and netmask
        ' boxes enabled, while the partner box is left as Populate set it.
        If myrow.vifID >= 0 AndAlso myrow.InterfaceType <> CalreRix.SDS_Globals.NodeType.PartnerInterfaceType Then 'if vifid is >=0, the network interface is a member of a vif
            TextBox_IPAddress.Enabled = False
            TextBox_Netmask.Enabled = False
            If TextBox_PartnerAddress.Enabled = True Then
                TextBox_PartnerAddress.Enabled = False
            End If
        Else
            TextBox_IPAddress.Enabled = True
            TextBox_Netmask.Enabled = True
        End If

    End Sub

    Public Sub setInterfaceNameReadstyle()

        ' The name is editable only for VIF records with an ID above zero. ID 0, which counts as
        ' existing elsewhere in this class, stays read-only here.
        If Me.CurrentRecordID > 0 AndAlso Me.CurrentRecordType = CalreRix.SDS_Globals.NodeType.VIFType Then
            TextBox_InterfaceName.ReadOnly = False
            TextBox_InterfaceName.BackColor = SystemColors.Window
        Else
            TextBox_InterfaceName.ReadOnly = True
            TextBox_InterfaceName.BackColor = SystemColors.Info
        End If

    End Sub

#End Region


End Class
