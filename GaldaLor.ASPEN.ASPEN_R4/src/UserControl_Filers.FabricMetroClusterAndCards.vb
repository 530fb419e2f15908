Imports GaldaLor.Synergy.CommonMath
Imports CalreRix
Partial Public Class UserControl_Filers
    Inherits SDSBaseUserControl

#Region "myStorageSystem"

    ''' <summary>
    ''' Assigning the WithEvents field rebinds the row-deleting handler to the new project's
    ''' StorageSystem table. Deletions in a project that was replaced no longer clear this form.
    ''' </summary>
    Public Overrides Sub SetProject(ByRef proj As SDSProject)
        MyBase.SetProject(proj)
        myStorageSystemTable = FilerDS.StorageSystem
    End Sub
#End Region

#Region "FMC"
    Public Delegate Sub FMCPortUpdatedEventHandler(ByVal sender As Object, ByVal e As FilerDataSet.FCSwitchRowChangeEvent)
    Public Delegate Sub UpdatedEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)

    ''' <summary>
    ''' Cabinet and switch-location controls all route to UpdateMe, so any edit to a location
    ''' refreshes the form through the same single path.
    ''' </summary>
    Private Sub NumericUpDown_PrimaryCabinet_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_PrimaryCabinet.ValueChanged
        Me.UpdateMe()
    End Sub

    Private Sub NumericUpDown_PartnerCabinet_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_PartnerCabinet.ValueChanged
        Me.UpdateMe()
    End Sub

    Private Sub NumericUpDown_FMCSwitch13_Cabinet_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_FMCSwitch13_Cabinet.ValueChanged
        Me.UpdateMe()
    End Sub

    Private Sub NumericUpDown_FMCSwitch24_Cabinet_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_FMCSwitch24_Cabinet.ValueChanged
        Me.UpdateMe()
    End Sub

    Private Sub TextBox_FMCSwitch13_Cabinet_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_FMCSwitch13_Cabinet.TextChanged
        Me.UpdateMe()
    End Sub

    Private Sub TextBox_FMCSwitch24_Cabinet_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_FMCSwitch24_Cabinet.TextChanged
        Me.UpdateMe()
    End Sub

    ''' <summary>
    ''' Deletes the FC switch row behind each fabric cluster link of the storage system; this method
    ''' leaves the link rows themselves in place. AcceptChanges then commits the deletions, so the
    ''' switch rows leave the table instead of remaining as pending deletes.
    ''' </summary>
    Private Sub RemoveFMCFCSwitch(ByVal ssrow As FilerDataSet.StorageSystemRow)
        Dim fcswitchRow As FilerDataSet.FCSwitchRow
        For Each FMClustRow As FilerDataSet.FMCLusterSwitchRow In ssrow.GetFMCLusterSwitchRows
            fcswitchRow = FilerDS.FCSwitch.FindBySwitchID(FMClustRow.SwitchID)
            fcswitchRow.Delete()
        Next
        FilerDS.FCSwitch.AcceptChanges()
    End Sub

#Region "Strech Mcc Added Code"
    ''' <summary>
    ''' Checking the box hides the fabric option, because the two cluster kinds exclude each other
    ''' here. It also enables the partner location input that suits the cabinet kind: the numeric
    ''' box for one radio choice, the text box otherwise.
    ''' </summary>
    Private Sub CheckBox_StrechMC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_StrechMC.CheckedChanged
        If CheckBox_StrechMC.Checked Then
            CheckBox_FabricMC.Visible = False
            If RadioButton_GaldaLorCabinet.Checked = True Then
                NumericUpDown_PartnerCabinet.Enabled = True
            Else
                TextBox_PartnerCabinet.Enabled = True
            End If
            NumericUpDown_PartnerSlot.Enabled = True
            ' The card default is skipped while populating, so that loading a saved controller
            ' does not overwrite its stored card in the first slot.
            If Not populating Then
                ComboBox_PCI1.SelectedItem = "FCVI"
            End If
        Else
            CheckBox_FabricMC.Visible = True
            NumericUpDown_PartnerCabinet.Enabled = False
            TextBox_PartnerCabinet.Enabled = False
            NumericUpDown_PartnerSlot.Enabled = False
        End If
        Me.UpdateMe()
    End Sub
#End Region

#Region "FCC of Card when sas port added"
    ''' <summary>
    ''' Clears a card choice that the current model does not allow. One card requires an exact model
    ''' match, and the other requires the model check in ASPEN_Util to pass. Setting SelectedIndex
    ''' to -1 can raise the change event again, but the first guard then stops any further check.
    ''' </summary>
    Private Sub CheckForSASPort(ByVal comboPCI As ComboBox)
        If comboPCI.SelectedIndex > -1 Then
            If comboPCI.SelectedItem.ToString = "SAS Initiator (Dual Port)" Then
                If Model <> "FAS2050" Then
                    MsgBox("SAS (Dual Port) is not allowed for " & Model & " model")
                    comboPCI.SelectedIndex = -1
                End If
            ElseIf comboPCI.SelectedItem.ToString = "SAS Initiator (Quad Port)" Then
                If Not ASPEN_Util.IsDS4243Model(Model) Then
                    MsgBox("SAS (Quad Port) is not allowed for " & Model & " model")
                    comboPCI.SelectedIndex = -1
                End If
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Clears the form only when the row being deleted is the storage system on display. Deleting
    ''' other systems leaves the form alone.
    ''' </summary>
    Private Sub myStorageSystemTable_RowDeleting(ByVal sender As Object, ByVal e As CalreRix.FilerDataSet.StorageSystemRowChangeEvent) Handles myStorageSystemTable.StorageSystemRowDeleting
        If e.Row.ClusterID = CurrentRecordID Then
            ClearForm()
        End If
    End Sub

    ''' <summary>
    ''' Takes the second space-separated word as the model. For "Maker 200" it returns "200", and a
    ''' single word such as "200" is returned whole. With more words, only the second is used.
    ''' </summary>
    Private Function getFMCSwitchModel(ByVal switchModel As String) As String
        Dim switchModelSplit() As String = switchModel.Split(" ")
        If switchModelSplit.Length > 1 Then
            Return switchModelSplit(1)
        Else
            Return switchModelSplit(0)
        End If
    End Function

    ''' <summary>
    ''' Partner of getFMCSwitchModel: the first word is the manufacturer. A single-word value gives
    ''' an empty manufacturer, so "Maker 200" gives "Maker" and "200" gives "".
    ''' </summary>
    Private Function getFMCSwitchManufacturer(ByVal switchModel As String) As String
        Dim switchModelSplit() As String = switchModel.Split(" ")
        If switchModelSplit.Length > 1 Then
            Return switchModelSplit(0)
        End If
        Return ""
    End Function

    Private Sub ComboBox_CFMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_CFMode.SelectedIndexChanged
        Me.UpdateMe()
    End Sub

    ''' <summary>
    ''' Ensures ports 1 to onboardEthernet each have a port row and a network interface named "e0"
    ''' plus the port letter, adding only the rows that are missing. It then adds or removes the e0M
    ''' interface and deletes the ports above the count. Example: with a count of 2 and a max of 4,
    ''' indexes 1 and 2 are kept or created, and 3 and 4 are deleted.
    ''' </summary>
    Private Sub makeOnboardEthernetPorts(ByVal fdr As FilerDataSet.FilerRow, ByVal defaultIPSpaceRow As FilerDataSet.IPSpaceRow, ByVal platformRow As GaldaLor.Synergy.Data.DM.PlatformModelRow)
        Dim i As Integer = 1
        Dim port As FilerDataSet.FilerPortRow()
        Dim networkInterfaces As FilerDataSet.NetworkInterfaceRow()

        Dim portName As String
        While i <= onboardEthernet
            portName = "e0" & ASPEN_Util.NumberTOPortLetter(i)
            If FilerDS.FilerPort.Select("PortName = '" & portName & "' AND FilerID = " & fdr.FilerID).Length = 0 Then
                FilerDS.FilerPort.AddFilerPortRow(fdr, portName, "Ethernet", "", "", False, 0, "")
            End If
            If FilerDS.NetworkInterface.Select("Name = '" & portName & "' AND FilerID = " & fdr.FilerID).Length = 0 Then
                FilerDS.NetworkInterface.AddNetworkInterfaceRow(fdr, portName, defaultIPSpaceRow, "", "", Nothing, "", -1, 300)
            End If

            i += 1
        End While
        ' e0M exists only when the platform's motherboard port list has an entry with identifier
        ' "M" carrying the flag being tested. Otherwise any existing e0M interface is deleted.
        Dim hasmotherboard As Boolean = DecodesPlatformPortInformation.GetMotherboardPortInformation(platformRow).Where(Function(row) row.Identifier = "M" And (row.Type.HasFlag(PortType.TypeVijayPorts))).Count > 0
        If hasmotherboard Then
            If FilerDS.NetworkInterface.Select("Name = '" & "e0M" & "' AND FilerID = " & fdr.FilerID).Length = 0 Then
                FilerDS.NetworkInterface.AddNetworkInterfaceRow(fdr, "e0M", defaultIPSpaceRow, "", "", Nothing, "", -1, 300)
            End If
        Else
            If FilerDS.NetworkInterface.Select("Name = '" & "e0M" & "' AND FilerID = " & fdr.FilerID).Length > 0 Then
                Dim networkPort = DirectCast(FilerDS.NetworkInterface.Select("Name = '" & "e0M" & "' AND FilerID = " & fdr.FilerID)(0), FilerDataSet.NetworkInterfaceRow)
                networkPort.Delete()
            End If
        End If
        ' The Do loop body runs at least once, so index onboardEthernet+1 is always checked for
        ' deletion even when it is above onboardEthernetMax.
        Do
            portName = "e0" & ASPEN_Util.NumberTOPortLetter(i)
            port = FilerDS.FilerPort.Select("PortName = '" & portName & "' AND FilerID = " & fdr.FilerID)
            If port.Length = 1 Then
                port(0).Delete()
            End If
            networkInterfaces = FilerDS.NetworkInterface.Select("Name = '" & portName & "' AND FilerID = " & fdr.FilerID)
            If networkInterfaces.Length = 1 Then
                networkInterfaces(0).Delete()
            End If

            i += 1
        Loop While i <= onboardEthernetMax
    End Sub

    ''' <summary>
    ''' Onboard FC port names are "0" plus the port letter, with no "e" prefix. Visible positions
    ''' get a port whose mode is Initiator or Target, and hidden positions lose their port.
    ''' </summary>
    Private Sub makeOnboardFCPorts(ByVal fdr As FilerDataSet.FilerRow)
        Dim i As Integer = 1
        Dim port As FilerDataSet.FilerPortRow()
        Dim portmode As String
        ' Update all of the FC ports
        While i <= OnboardFCMaxCount
            Dim portName As String = "0" & ASPEN_Util.NumberTOPortLetter(i)

            If OnboardFC_GroupBox_Array(i).Visible Then
                ' A visible position whose mode is neither Initiator nor Target is skipped,
                ' leaving any existing row unchanged. The index is advanced before Continue,
                ' because the increment at the loop's end would be bypassed.
                If OnBoardFCMode(portName) = "Initiator" Then
                    portmode = "Initiator"
                ElseIf OnBoardFCMode(portName) = "Target" Then
                    portmode = "Target"
                Else
                    i += 1
                    Continue While
                End If
                port = FilerDS.FilerPort.Select("PortName = '" & portName & "' and FilerID = " & fdr.FilerID)
                If port.Length > 0 Then
                    port(0).PortMode = portmode
                    port(0).PortType = "FC"
                    ' AcceptChanges is called on the row alone, so the mode and type edits are
                    ' committed without touching other pending changes.
                    port(0).AcceptChanges()
                Else
                    FilerDS.FilerPort.AddFilerPortRow(fdr, portName, "FC", "", portmode, False, 0, "")
                End If
            Else
                port = FilerDS.FilerPort.Select("PortName = '" & portName & "' AND FilerID = " & fdr.FilerID)
                If port.Length = 1 Then
                    ' in case we are going from 2040 to something else, if the user deletes the X2060 card, the onboard ports disappear - don't do anything
                    If Model Like "FAS2040*" AndAlso port(0).PortType = "SAS" Then
                        i += 1
                        Continue While
                    End If
                    port(0).Delete()
                End If
            End If

            i += 1
        End While
    End Sub

    ' remove the card in the pci slot for the given filer
    ' this deletes the PCICard table, along with all the ports and network interfaces
    Private Sub deletePCICard(ByVal filerID As Integer, ByVal slot As Integer)
        If slot < 1 Then Exit Sub


        ' Card, port and interface rows are deleted first, then all three tables accept changes
        ' together, so every deleted row is removed at once. Each port's interface is matched by
        ' the port's name.
        For Each del As FilerDataSet.PCICardsRow In FilerDS.PCICards.Select("FilerID = " & filerID & " AND Slot = " & slot)
            del.Delete()
        Next
        For Each port As FilerDataSet.FilerPortRow In FilerDS.FilerPort.Select("FilerID = " & filerID & " AND Slot = " & slot)
            Dim nis() As FilerDataSet.NetworkInterfaceRow = FilerDS.NetworkInterface.Select("FilerID = " & filerID & " AND Name = '" & port.PortName & "'")
            If nis.Length > 0 Then
                nis(0).Delete()
            End If
            port.Delete()
        Next
        FilerDS.PCICards.AcceptChanges()
        FilerDS.FilerPort.AcceptChanges()
        FilerDS.NetworkInterface.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Adds the card row and then one port row per port. The total port count is Ethernet plus FC
    ''' plus SAS, and a missing SAS count counts as zero.
    ''' </summary>
    Private Sub AddPCICard(ByVal fdr As FilerDataSet.FilerRow, ByVal ipspaceRow As FilerDataSet.IPSpaceRow, ByVal slot As Integer, ByVal cardModel As String, ByVal porttype As String)
        Dim i As Integer
        Dim card As GaldaLor.Synergy.Data.DM.SDSCardModelRow
        Dim portname As String
        Dim portmode As String
        Dim portcountE, portcountF, portcountSAS As Integer
        portmode = ASPEN_Util.GetPortMode(cardModel)
        Dim pcicardname As String
        i = 1
        portcountSAS = 0
        card = SynergyDataManager.getInstance.getDMSDSPCICard(cardModel)
        portcountE = card.EthernetPortCount
        portcountF = card.FCPortCount
        If Not card.IsSASPortCountNull Then portcountSAS = card.SASPortCount

        FilerDS.PCICards.AddPCICardsRow(fdr, slot, "", cardModel, porttype, portcountE, portcountF)
        ' All ports take the porttype passed in, and only Ethernet ports get a network interface.
        ' Example: slot 3 with two Ethernet ports gives "e3" plus letters 1 and 2. A non-Ethernet
        ' card in slot 3 gives "3" plus each letter.
        While i <= portcountE + portcountF + portcountSAS
            pcicardname = IIf(porttype = "Ethernet", "e", "") & slot & ASPEN_Util.NumberTOPortLetter(i)
            FilerDS.FilerPort.AddFilerPortRow(fdr, pcicardname, porttype, "", portmode, False, slot)
            If porttype = "Ethernet" Then
                FilerDS.NetworkInterface.AddNetworkInterfaceRow(fdr, pcicardname, ipspaceRow, "", "", Nothing, "", -1, 300)
            End If

            i += 1
        End While
    End Sub
    ''' <summary>
    ''' The storage system is found by CurrentRecordID. Its aggregates are scanned only when the
    ''' ONTAP version starts with "8.0", returning True at the first aggregate of type 1. In every
    ''' other case the function ends with its default value, False.
    ''' </summary>
    Private Function Has64BitAggr(ByVal clusterid As Long) As Boolean

        Dim ss As FilerDataSet.StorageSystemRow

        ss = FilerDS.StorageSystem.FindByClusterID(CurrentRecordID)
        If ss.ONTAPVersion.StartsWith("8.0") Then
            For Each f As FilerDataSet.FilerRow In ss.GetFilerRows
                For Each a As FilerDataSet.AggregateRow In f.GetAggregateRows
                    If a.AggrType = 1 Then
                        Return True
                    End If
                Next
            Next
        End If
    End Function
    ''' <summary>
    ''' Does nothing until a model is chosen. Then the fabric option is shown, and it is enabled
    ''' only for clustered systems whose platform family name is one of the five listed. In every
    ''' other case it is also unchecked, so a stale fabric choice cannot survive a model change.
    ''' </summary>
    Private Sub shouldFMCEnable()
        If Model = "" Then Exit Sub
        CheckBox_FabricMC.Visible = True
        Dim mPlatformModel As GaldaLor.Synergy.Data.DM.PlatformModelRow
        Dim dv As New DataView
        mPlatformModel = SynergyDataManager.getInstance.getGaldaLorPlatform(Model)
        Dim mplatformFamily As GaldaLor.Synergy.Data.DM.PlatformFamilyRow
        mplatformFamily = mPlatformModel.PlatformFamilyRow
        If Me.Clustered And (mplatformFamily.Name = "FAS6000" Or mplatformFamily.Name = "FAS3000" Or mplatformFamily.Name = "FAS3100" Or mplatformFamily.Name = "FAS6200" Or mplatformFamily.Name = "FAS3200") _
       Then
            CheckBox_FabricMC.Enabled = True
        Else
            CheckBox_FabricMC.Enabled = False
            CheckBox_FabricMC.Checked = False
        End If

    End Sub
    ''' <summary>
    ''' Clearing a slot sets its combo box to no selection; each button indexes PCI_Array by the
    ''' slot number in its own name.
    ''' </summary>
    Private Sub Button_ClearPCI10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ClearPCI10.Click
        PCI_Array(10).SelectedIndex = -1
    End Sub

    Private Sub Button_ClearPCI11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ClearPCI11.Click
        PCI_Array(11).SelectedIndex = -1
    End Sub

    Private Sub Button_ClearPCI12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ClearPCI12.Click
        PCI_Array(12).SelectedIndex = -1
    End Sub

    Private Sub Button_ClearPCI13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ClearPCI13.Click
        PCI_Array(13).SelectedIndex = -1
    End Sub

    Private Sub Button_ClearPCI14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ClearPCI14.Click
        PCI_Array(14).SelectedIndex = -1
    End Sub

    Private Sub Button_ClearPCI15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ClearPCI15.Click
        PCI_Array(15).SelectedIndex = -1
    End Sub

    Private Sub Button_ClearPCI16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ClearPCI16.Click
        PCI_Array(16).SelectedIndex = -1
    End Sub

#End Region


End Class
