Imports CalreRix
Imports CalreRix.ASPEN_Util
Imports CalreRix.SDS_Globals
Imports CalreRix.SynergyDataManager
Imports GaldaLor.Synergy.Data.DM
Partial Public Class UserControl_Filers
    Inherits SDSBaseUserControl

    ''' <summary>
    ''' Saves the form into the storage system row and its one or two filer rows, then brings ports,
    ''' vfiler0, licences, fabric switches and onboard disk allocations in line with it. With id of
    ''' -1 or less a new storage system is created; otherwise the storage system whose ClusterID
    ''' equals id is edited in place. Returns the ClusterID of the saved storage system.
    ''' </summary>
    Public Function MakeDataRows(Optional ByVal id As Integer = -1) As UInt32

        ' Set when an existing unclustered system becomes clustered, so the partner row made
        ' further down is added to the table instead of having an edit ended.
        Dim chFlag As Boolean = False

        ' Holds the disk type and count that were stored before this save; the old allocation is
        ' adjusted from them once the new values are written. Both stay empty for new systems or a
        ' stored count of zero.
        Dim cab As String = String.Empty
        Dim slot As String = String.Empty

        ' The primary is the first filer row with this ClusterID and the partner is the second,
        ' both here and when other code reads them back.
        Dim PrimaryFilerRow As FilerDataSet.FilerRow = Nothing
        Dim PartnerFilerRow As FilerDataSet.FilerRow = Nothing
        Dim PrimaryID As UInt32
        Dim PartnerID As UInt32
        Dim SSID As UInt32

        Dim StorageSystemRow As FilerDataSet.StorageSystemRow
        Dim galdaLorPri As PlatformModelRow

        Dim fmcFlag As Boolean
        Dim nuFCSwitchRow As FilerDataSet.FCSwitchRow

        Dim int2000OnBoardDiskTypeSelected As String


        'Look for an existing record
        If (id >= 0) Then
            ' Expects a storage system with this ClusterID to exist; if none is found the null row
            ' fails on the next line.
            StorageSystemRow = FilerDS.StorageSystem.FindByClusterID(id)

            If Not StorageSystemRow.IsFAS2000DiskCountNull Then

                If StorageSystemRow.FAS2000DiskCount > 0 Then
                    cab = StorageSystemRow.FAS2000OnboardDiskType
                    slot = StorageSystemRow.FAS2000DiskCount
                End If
            End If

            ' Becomes True whenever the fabric MetroCluster setting changes in either direction,
            ' which triggers the shelf stack unmapping further down.
            fmcFlag = False

            ' Fabric MetroCluster is being turned off, so its switches are removed before the
            ' stored flag is overwritten at the end of the edit.
            If CheckBox_FabricMC.Checked = False And ((Not StorageSystemRow.IsFabricMetroClusterNull) AndAlso StorageSystemRow.FabricMetroCluster = True) Then
                Me.RemoveFMCFCSwitch(StorageSystemRow)
                fmcFlag = True
            ElseIf (CheckBox_FabricMC.Checked = True And (StorageSystemRow.IsFabricMetroClusterNull OrElse StorageSystemRow.FabricMetroCluster = False)) Then
                fmcFlag = True

            ElseIf CheckBox_FabricMC.Checked = True And Not (StorageSystemRow.IsFabricMetroClusterNull) Then
                ' With FMC kept on, the first site switch serves as a sample of the current model
                ' and port count; this needs at least one FMC switch row.
                nuFCSwitchRow = StorageSystemRow.GetFMCLusterSwitchRows(0).FCSwitchRow

                ' True when the chosen switch model differs from the stored one or the chosen port
                ' count differs; either one makes every site switch get updated.
                If mySwitchModel = nuFCSwitchRow.Model = False Or mySwitchPortCount <> nuFCSwitchRow.expPortCount Then


                    ' Each edit opened here is closed by the AcceptChanges call on the whole
                    ' DataSet near the end of this method.
                    For Each aFMCSiteSwitch As FilerDataSet.FMCLusterSwitchRow In StorageSystemRow.GetFMCLusterSwitchRows
                        nuFCSwitchRow = aFMCSiteSwitch.FCSwitchRow
                        nuFCSwitchRow.BeginEdit()

                        If Not mySwitchModel = nuFCSwitchRow.Model Then
                            nuFCSwitchRow.Model = mySwitchModel
                        End If

                        If mySwitchPortCount <> nuFCSwitchRow.expPortCount Then
                            'This is safe to run second time, as it checks to make sure a port does not exist before adding it.
                            FCSwitchHelper.CreateBuiltInPorts(nuFCSwitchRow, mySwitchPortCount)
                            ' Listeners are told about each switch whose ports were rebuilt, once
                            ' per switch.
                            RaiseEvent FMCPortUpdated(Me, New FilerDataSet.FCSwitchRowChangeEvent(nuFCSwitchRow, Data.DataRowAction.Change))
                        End If

                    Next

                End If

            End If

            ' Unmapping every shelf stack lets the stacks be cabled again for the new fabric
            ' layout.
            If fmcFlag Then
                'It doesn't matter if FMC was checked or unchecked:  if we change this value, we need to remove all other shelf stacks

                For Each aStack As FilerDataSet.ShelfStackRow In StorageSystemRow.GetShelfStackRows
                    helper.unMapShelfStack(aStack.StackID, False)
                Next
            End If

            StorageSystemRow.BeginEdit()

            PrimaryFilerRow = FilerDS.Filer.Select("ClusterID = " & id)(0)
            PrimaryFilerRow.BeginEdit()

            If StorageSystemRow.Clustered = True Then
                PartnerFilerRow = FilerDS.Filer.Select("ClusterID = " & id)(1)
                If CheckBox_Clustered.Checked = False Then
                    'Remove partner
                    PartnerFilerRow.Delete()
                    StorageSystemRow.Clustered = False
                    StorageSystemRow.PartnerFilerID = -1

                    PartnerFilerRow = Nothing
                Else
                    PartnerFilerRow.BeginEdit()
                End If

            ElseIf StorageSystemRow.Clustered = False Then

                ' Clustered reflects the form's choice, while the stored row still says
                ' unclustered, so a partner must be created.
                If Clustered = True Then
                    'We'll need to add a partner
                    chFlag = True
                End If
            End If
        Else

            ' New rows stay detached until the Add calls below, and those Add calls happen only
            ' after all fields are set.
            StorageSystemRow = FilerDS.StorageSystem.NewStorageSystemRow
            PrimaryFilerRow = FilerDS.Filer.NewFilerRow

            If CheckBox_Clustered.Checked = True Then
                PartnerFilerRow = FilerDS.Filer.NewFilerRow
            End If

        End If

        ' From here on the storage system row takes its values from the form, whether it is new or
        ' under edit.
        StorageSystemRow.Clustered = Clustered
        StorageSystemRow.ClusterName = ClusterName
        StorageSystemRow.Model = Model
        StorageSystemRow.FabricMetroCluster = CheckBox_FabricMC.Checked

        If Me.CheckBox_StrechMC.Checked Then
            StorageSystemRow.StrechMetroCluster = True
        Else
            StorageSystemRow.StrechMetroCluster = False
        End If

        ' The platform row decides two things later on: whether onboard disk values are stored,
        ' and which onboard ports MakePorts creates.
        galdaLorPri = SynergyDataManager.getInstance.getGaldaLorPlatform(Model)
        If Not galdaLorPri.IsMaxEmbeddedDriveCountNull AndAlso galdaLorPri.MaxEmbeddedDriveCount > 0 Then
            StorageSystemRow.FAS2000DiskCount = NumericUpDown_FAS2000_Disk.Value
            StorageSystemRow.FAS2000OnboardDiskType = GetComboBoxValue(ComboBox_FAS2000_Disk, "SDS_DriveName")
        End If

        If RadioButton_GaldaLorCabinet.Checked Then
            StorageSystemRow.GaldaLorCabinet = True
        Else
            StorageSystemRow.GaldaLorCabinet = False
        End If

        ' Example: ClusterName "c1", Model "FAS2040" and version "8.0" give the tooltip "c1
        ' (FAS2040) - 8.0".
        StorageSystemRow.ToolTip = ClusterName & " (" & StorageSystemRow.Model & ") - " & ONTAP_Version

        ' SSID starts at zero and takes the storage system's ClusterID, which both filer rows then
        ' carry as their link back to it.
        If SSID <> StorageSystemRow.ClusterID Then
            SSID = StorageSystemRow.ClusterID
        End If

        ' For a new filer this reads FilerID before the row is added, so the value comes from the
        ' row as it was created.
        PrimaryID = PrimaryFilerRow.FilerID
        StorageSystemRow.PrimaryFilerID = PrimaryID

        If Clustered Then
            If PartnerFilerRow Is Nothing Then
                PartnerFilerRow = FilerDS.Filer.NewFilerRow
            End If

            PartnerID = PartnerFilerRow.FilerID
            StorageSystemRow.PartnerFilerID = PartnerID
        End If

        StorageSystemRow.ONTAPVersion = ONTAP_Version


        ' Existing rows have their open edit closed, while new rows are put into the table only at
        ' this point.
        If (id >= 0) Then
            StorageSystemRow.EndEdit()
        Else
            FilerDS.StorageSystem.AddStorageSystemRow(StorageSystemRow)
        End If


        ' Inside a GaldaLor cabinet the cabinet is a number; otherwise it is free text typed by
        ' the user.
        If StorageSystemRow.GaldaLorCabinet Then
            PrimaryFilerRow.Cabinet = NumericUpDown_PrimaryCabinet.Value
        Else
            PrimaryFilerRow.Cabinet = TextBox_PrimaryCabinet.Text
        End If

        'Primary

        PrimaryFilerRow.CabinetSlot = Convert.ToUInt16(NumericUpDown_PrimarySlot.Value)
        PrimaryFilerRow.Hostname = TextBox_Hostname.Text.Trim.ToString
        PrimaryFilerRow.ClusterPartner = TextBox_PartnerHostname.Text.Trim.ToString
        PrimaryFilerRow.Clustered = CheckBox_Clustered.Checked
        PrimaryFilerRow.Model = Model
        PrimaryFilerRow.ONTAPVersion = ONTAP_Version
        PrimaryFilerRow.SoftwareDiskOwnership = CheckBox_SoftwareDiskOwnership.Checked
        PrimaryFilerRow.ClusterID = SSID
        PrimaryFilerRow.RLMInstalled = CheckBox_RLM.Checked
        PrimaryFilerRow.SerialNumber = TextBox_PrimarySerial.Text
        PrimaryFilerRow.CFMode = Me.CFMode

        ' The primary must be in the Filer table before MakePorts, vfiler0 and the licences are
        ' created, because those rows are keyed by its FilerID.
        If id >= 0 Then
            PrimaryFilerRow.EndEdit()
        Else
            FilerDS.Filer.AddFilerRow(PrimaryFilerRow)
        End If

        MakePorts(PrimaryFilerRow, galdaLorPri)

        helper.MakeVfiler0(PrimaryFilerRow)
        MakeLicenses(PrimaryFilerRow.FilerID)

        ' Partner rows, partner ports and FMC switches are only created while the Clustered box is
        ' checked.
        If CheckBox_Clustered.Checked Then

            'Partner
            If StorageSystemRow.GaldaLorCabinet Then
                PartnerFilerRow.Cabinet = NumericUpDown_PartnerCabinet.Value
            Else
                PartnerFilerRow.Cabinet = TextBox_PartnerCabinet.Text
            End If


            ' Convert.ToUInt16 throws OverflowException if the slot value lies outside 0 to 65535.
            PartnerFilerRow.CabinetSlot = Convert.ToUInt16(NumericUpDown_PartnerSlot.Value)
            PartnerFilerRow.Hostname = TextBox_PartnerHostname.Text.Trim.ToString
            PartnerFilerRow.ClusterPartner = TextBox_Hostname.Text.Trim.ToString
            PartnerFilerRow.Clustered = CheckBox_Clustered.Checked
            PartnerFilerRow.Model = Model
            PartnerFilerRow.ONTAPVersion = ONTAP_Version
            PartnerFilerRow.SoftwareDiskOwnership = CheckBox_SoftwareDiskOwnership.Checked
            PartnerFilerRow.ClusterID = SSID
            PartnerFilerRow.RLMInstalled = CheckBox_RLM.Checked
            PartnerFilerRow.SerialNumber = TextBox_PartnerSerial.Text
            PartnerFilerRow.CFMode = Me.CFMode

            ' An existing partner just has its edit closed; a partner that is new, or newly needed
            ' after switching to clustered, is added instead.
            If (id >= 0) And Not chFlag Then
                PartnerFilerRow.EndEdit()
            Else
                FilerDS.Filer.AddFilerRow(PartnerFilerRow)
                PartnerFilerRow.BeginEdit()
                PartnerFilerRow.Hostname = PartnerFilerRow.Hostname 'update a value to fire rowchanging event. 
                PartnerFilerRow.EndEdit()
            End If

            MakePorts(PartnerFilerRow, galdaLorPri)

            helper.MakeVfiler0(PartnerFilerRow)
            MakeLicenses(PartnerFilerRow.FilerID)

            ' FMC switches are created only for clustered systems with fabric MetroCluster
            ' checked.
            If CheckBox_FabricMC.Checked Then
                makeFMCSwitches(StorageSystemRow)
            End If

        End If

        ' Commits every pending change, including the partner deletion and the switch edits, so
        ' nothing below shows up as a pending change.
        FilerDS.AcceptChanges()

        'Prepare disk allocations
        StorageSystemRow.FAS2000OnboardDiskType = Nothing
        ' The onboard disk fields are cleared and, for platforms with embedded drives, written
        ' again and accepted on their own, apart from the filer changes.
        StorageSystemRow.FAS2000DiskCount = Nothing


        ' Only platforms reporting a positive MaxEmbeddedDriveCount get onboard disk values and
        ' allocation rows.
        If Not galdaLorPri.IsMaxEmbeddedDriveCountNull AndAlso galdaLorPri.MaxEmbeddedDriveCount > 0 Then
            int2000OnBoardDiskTypeSelected = GetComboBoxValue(ComboBox_FAS2000_Disk, "SDS_DriveName")
            StorageSystemRow.FAS2000OnboardDiskType = int2000OnBoardDiskTypeSelected
            StorageSystemRow.FAS2000DiskCount = NumericUpDown_FAS2000_Disk.Value

            StorageSystemRow.AcceptChanges()

            If StorageSystemRow.FAS2000DiskCount > 0 Then
                'When we remove the 2210, we removed 12 name ####1d0? onboard disks and added 2 NAME ###1d0? disks per filer
                'When we remove the 2220, we removed 24 name? #####1d0? onboard disks and added 4 NAME ###1d0 disks per filer

                If cab <> String.Empty Then
                    ' Example: if 12 disks of some type were stored before, cab holds that type
                    ' and slot holds "12", and the allocation for those old disks is adjusted
                    ' before new rows are added.
                    helper.AdjustDiskAllocationForInternalDisk(cab, StorageSystemRow.ClusterID, slot)
                End If
                ' One allocation row of the selected onboard type is added per filer, so a
                ' clustered pair gets two.
                helper.AddDiskAllocationRow(int2000OnBoardDiskTypeSelected, PrimaryFilerRow.FilerID)
                If Clustered Then
                    helper.AddDiskAllocationRow(int2000OnBoardDiskTypeSelected, PartnerFilerRow.FilerID)
                End If
            ElseIf cab <> String.Empty Then
                helper.AdjustDiskAllocationForInternalDisk(cab, StorageSystemRow.ClusterID, slot)
            End If
        ElseIf cab <> String.Empty Then
            helper.AdjustDiskAllocationForInternalDisk(cab, StorageSystemRow.ClusterID, slot)
        End If

        ' Refreshes the control from the data that was just saved.
        UpdateMe()

        Return StorageSystemRow.ClusterID
    End Function

    ''' <summary>
    ''' Sets each licence checkbox from the licence rows stored for this filer, checking it only
    ''' when a matching row exists.
    ''' </summary>
    Private Sub PopulateLicenses(ByVal FilerID As Int64)

        IsLicensed(FilerID, "cifs", Me.CheckBox_CIFS)
        IsLicensed(FilerID, "nfs", Me.CheckBox_NFS)
        IsLicensed(FilerID, "fcp", Me.CheckBox_FCP)
        IsLicensed(FilerID, "iscsi", Me.CheckBox_iSCSI)
        IsLicensed(FilerID, "snapmirror", Me.CheckBox_SnapMirror)
        IsLicensed(FilerID, "sv_ontap_pri", Me.CheckBox_SnapVaultPrimary)
        IsLicensed(FilerID, "sv_ontap_sec", Me.CheckBox_SnapVaultSecodary)
        IsLicensed(FilerID, "snaplock", Me.CheckBox_SnapLockCompliance)
        IsLicensed(FilerID, "snaplock_enterprise", Me.CheckBox_SnapLockEnterprise)
        IsLicensed(FilerID, "snaprestore", Me.CheckBox_SnapRestore)
        IsLicensed(FilerID, "syncmirror_local", Me.CheckBox_SyncMirror)
        IsLicensed(FilerID, "multistore", Me.CheckBox_Multistore)
    End Sub

    ''' <summary>
    ''' Brings the licence rows in line with the checkboxes: a checked box adds its row if it is
    ''' missing, and an unchecked box deletes it.
    ''' </summary>
    Private Sub MakeLicenses(ByVal FilerID As Int64)

        AddLicenseRow(FilerID, "cifs", Me.CheckBox_CIFS.Checked)
        AddLicenseRow(FilerID, "nfs", Me.CheckBox_NFS.Checked)
        AddLicenseRow(FilerID, "fcp", Me.CheckBox_FCP.Checked)
        AddLicenseRow(FilerID, "iscsi", Me.CheckBox_iSCSI.Checked)
        AddLicenseRow(FilerID, "snapmirror", Me.CheckBox_SnapMirror.Checked)
        AddLicenseRow(FilerID, "sv_ontap_pri", Me.CheckBox_SnapVaultPrimary.Checked)
        AddLicenseRow(FilerID, "sv_ontap_sec", Me.CheckBox_SnapVaultSecodary.Checked)
        AddLicenseRow(FilerID, "snaplock", Me.CheckBox_SnapLockCompliance.Checked)
        AddLicenseRow(FilerID, "snaplock_enterprise", Me.CheckBox_SnapLockEnterprise.Checked)
        AddLicenseRow(FilerID, "snaprestore", Me.CheckBox_SnapRestore.Checked)
        AddLicenseRow(FilerID, "syncmirror_local", Me.CheckBox_SyncMirror.Checked)
        AddLicenseRow(FilerID, "multistore", Me.CheckBox_Multistore.Checked)

        ' Only the License table is committed here; other tables keep their pending state until
        ' the DataSet-wide AcceptChanges.
        FilerDS.License.AcceptChanges()

    End Sub
    ''' <summary>
    ''' Returns True when any licence row matches both filer and name. If a checkbox is passed, it
    ''' is set to the same result.
    ''' </summary>
    Private Function IsLicensed(ByVal FilerID As Int64, ByVal LicenseName As String, Optional ByVal myCheckbox As CheckBox = Nothing) As Boolean

        Dim result As Boolean = False
        Dim rows() As FilerDataSet.LicenseRow

        ' The filter is built by joining strings, so a licence name containing a single quote
        ' would break the expression.
        rows = FilerDS.License.Select("FilerID = " & FilerID & " AND LicenseName='" & LicenseName & "'")

        If rows.Length > 0 Then
            result = True
        End If
        If Not myCheckbox Is Nothing Then
            myCheckbox.Checked = result
        End If

        Return result

    End Function

    ''' <summary>
    ''' Adds at most one row per call and skips adding when the licence already exists; when
    ''' disabling it deletes only the first matching row.
    ''' </summary>
    Private Sub AddLicenseRow(ByVal FilerID As Int64, ByVal LicenseName As String, ByVal Enabled As Boolean)

        Dim nuLicense As FilerDataSet.LicenseRow
        Dim rows() As FilerDataSet.LicenseRow = FilerDS.License.Select("FilerID = " & FilerID & " AND LicenseName='" & LicenseName & "'")

        If Not Enabled Then
            If rows.Length > 0 Then
                rows(0).Delete()
            End If
        Else
            If rows.Length = 0 Then
                nuLicense = FilerDS.License.NewLicenseRow
                nuLicense.FilerID = FilerID
                nuLicense.LicenseName = LicenseName
                FilerDS.License.AddLicenseRow(nuLicense)
            End If



        End If
    End Sub

    ''' <summary>
    ''' Builds the network and port rows for one filer in this order: the default IP space, onboard
    ''' Ethernet, the RLM interface, onboard FC, then the PCI slots and onboard SAS ports.
    ''' </summary>
    Public Sub MakePorts(ByVal fdr As FilerDataSet.FilerRow, ByVal platformRow As GaldaLor.Synergy.Data.DM.PlatformModelRow)

        ' The IP space row is passed to every interface created below; the ID read on the next
        ' line is not used further here.
        Dim ipSpaceRow As Object = helper.MakeDefaultIPSpace(fdr)
        Dim ipSpaceID As Object = ipSpaceRow.IPSpaceID

        'Make Onboard Ethernet Ports

        makeOnboardEthernetPorts(fdr, ipSpaceRow, platformRow)

        'Make RLM Port
        If FilerDS.NetworkInterface.Select("Name = 'RLM' AND FilerID = " & fdr.FilerID).Length = 0 And CheckBox_RLM.Checked Then
            ' The RLM interface is created once per filer and only while the RLM box is checked.
            FilerDS.NetworkInterface.AddNetworkInterfaceRow(fdr, "RLM", ipSpaceRow, _
                                                            "", _
                                                            "", _
                                                            Nothing, "", -1, 304)

        End If

        'Make Onboard FC Ports


        makeOnboardFCPorts(fdr)


        'Make PCI Slot Ports
        Dim Bay As Long

        ' Holds the selected card model, which is also used as the card type when the model is
        ' none of Ethernet, FC or SAS.
        Dim pcicard As String
        Dim cardtype As String


        ' Slots are numbered from 1 to PCIMaxCount. A slot beyond maxPCI, or one with no
        ' selection, has any stored card removed.
        For Bay = 1 To PCIMaxCount
            If (maxPCI >= Bay) AndAlso (Not PCI_Array(Bay).SelectedItem Is Nothing) Then
                pcicard = ASPEN_Util.GetComboBoxValue(PCI_Array(Bay), Nothing)

                If ASPEN_Util.CardType(pcicard) = SDS_Globals.PCICardType.ethernet Then
                    cardtype = "Ethernet"
                ElseIf ASPEN_Util.CardType(pcicard) = SDS_Globals.PCICardType.fc Then
                    cardtype = "FC"
                ElseIf ASPEN_Util.CardType(pcicard) = SDS_Globals.PCICardType.sas Then
                    cardtype = "SAS"
                Else
                    cardtype = pcicard
                End If


                'At this point, we are going to add it
                If FilerDS.PCICards.Select("FilerID = " & fdr.FilerID & " AND Slot = " & Bay).Length = 0 Then
                    'BlankCard
                    AddPCICard(fdr, ipSpaceRow, Bay, pcicard, cardtype)

                Else
                    ' The stored card is replaced when its description or its type differs from
                    ' the selection; otherwise the existing card is kept.
                    Dim pciAlreadyThere As FilerDataSet.PCICardsRow = FilerDS.PCICards.Select("FilerID = " & fdr.FilerID & " AND Slot = " & Bay)(0)

                    'Is this already the card there?
                    If pciAlreadyThere.CardDescription <> pcicard OrElse pciAlreadyThere.CardType <> cardtype Then

                        'No, it is not
                        deletePCICard(fdr.FilerID, Bay)
                        AddPCICard(fdr, ipSpaceRow, Bay, pcicard, cardtype)
                    End If
                    'if so, do nothing

                End If
            Else
                ' Clearing a slot in the form removes the card row stored for that slot.
                deletePCICard(fdr.FilerID, Bay)

            End If 'Combo isn't nothing

        Next 'Continuation of PCI Cards Seeking

        'Make Onboard SAS Ports - FAS2040
        If (Me.Model Like "FAS2040*") Then

            ' FAS2040 models get a single onboard SAS initiator port 0d, added only if it is
            ' missing.
            If (FilerDS.FilerPort.Select("PortName = '0d' AND FilerID = " & fdr.FilerID).Length = 0) Then
                'no SAS port exists, lets make one
                FilerDS.FilerPort.AddFilerPortRow(fdr, "0d", "SAS", "", "Initiator", False, 0, Nothing)
            End If
        ElseIf (Me.Model Like "*32*" Or Me.Model Like "FAS2240*") Then
            ' Any model containing "32", such as FAS3240, and any FAS2240 model gets SAS initiator
            ' ports 0a and 0b, each added only if it is missing.
            If (FilerDS.FilerPort.Select("PortName = '0a' AND FilerID = " & fdr.FilerID).Length = 0) Then
                'no SAS port exists, lets make one
                FilerDS.FilerPort.AddFilerPortRow(fdr, "0a", "SAS", "", "Initiator", False, 0, Nothing)
            End If
            If (FilerDS.FilerPort.Select("PortName = '0b' AND FilerID = " & fdr.FilerID).Length = 0) Then
                'no SAS port exists, lets make one
                FilerDS.FilerPort.AddFilerPortRow(fdr, "0b", "SAS", "", "Initiator", False, 0, Nothing)
            End If

        End If


    End Sub

    ''' <summary>
    ''' Maps an onboard FC port name from 0a to 0h to the mode chosen on its pair of radio buttons.
    ''' Example: "0c" with its Target button checked returns "Target".
    ''' </summary>
    Public Function OnBoardFCMode(ByVal port As String) As String

        Select Case port
            Case "0a"
                If Me.RadioButton_0a_Init.Checked Then
                    Return "Initiator"
                ElseIf Me.RadioButton_0a_Target.Checked Then
                    Return "Target"
                End If
            Case "0b"
                If Me.RadioButton_0b_Init.Checked Then
                    Return "Initiator"
                ElseIf Me.RadioButton_0b_Target.Checked Then
                    Return "Target"
                End If
            Case "0c"
                If Me.RadioButton_0c_Init.Checked Then
                    Return "Initiator"
                ElseIf Me.RadioButton_0c_Target.Checked Then
                    Return "Target"
                End If
            Case "0d"
                If Me.RadioButton_0d_Init.Checked Then
                    Return "Initiator"
                ElseIf Me.RadioButton_0d_Target.Checked Then
                    Return "Target"
                End If
            Case "0e"
                If Me.RadioButton_0e_Init.Checked Then
                    Return "Initiator"
                ElseIf Me.RadioButton_0e_Target.Checked Then
                    Return "Target"
                End If
            Case "0f"
                If Me.RadioButton_0f_Init.Checked Then
                    Return "Initiator"
                ElseIf Me.RadioButton_0f_Target.Checked Then
                    Return "Target"
                End If
            Case "0g"
                If Me.RadioButton_0g_Init.Checked Then
                    Return "Initiator"
                ElseIf Me.RadioButton_0g_Target.Checked Then
                    Return "Target"
                End If
            Case "0h"
                If Me.RadioButton_0h_Init.Checked Then
                    Return "Initiator"
                ElseIf Me.RadioButton_0h_Target.Checked Then
                    Return "Target"
                End If
        End Select

        ' Returned for a port name not listed above, or when neither radio button of a listed port
        ' is checked.
        Return "Initiator"

    End Function

    ''' <summary>
    ''' Looks up the card model in the shared data manager and returns its Ethernet port count,
    ''' whatever the card's type.
    ''' </summary>
    Public Function PortCount(ByVal cardModel As String) As Int64



        Dim myRow As SDSCardModelRow
        myRow = SynergyDataManager.getInstance.getDMSDSPCICard(cardModel)

        Return myRow.EthernetPortCount

    End Function

    Private Sub UserControl_Filers_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim test As Object = FilerDS.StorageSystem.Rows

        ' Advanced mode shows the serial number group; otherwise the cabinet group is hidden.
        If Feature_Advanced Then
            GroupBox_SerialNumbers.Visible = True

        Else
            GroupBox_Cabinets.Visible = False
        End If
        'PCI Cards


        PCI_Array(1) = ComboBox_PCI1
        ' The control arrays are indexed from 1, so an array index equals the slot number or
        ' onboard FC position that MakePorts and the loops use.
        PCI_Array(2) = ComboBox_PCI2
        PCI_Array(3) = ComboBox_PCI3
        PCI_Array(4) = ComboBox_PCI4
        PCI_Array(5) = ComboBox_PCI5
        PCI_Array(6) = ComboBox_PCI6
        PCI_Array(7) = ComboBox_PCI7
        PCI_Array(8) = ComboBox_PCI8
        PCI_Array(9) = ComboBox_PCI9
        PCI_Array(10) = ComboBox_PCI10
        PCI_Array(11) = ComboBox_PCI11
        PCI_Array(12) = ComboBox_PCI12
        PCI_Array(13) = ComboBox_PCI13
        PCI_Array(14) = ComboBox_PCI14
        PCI_Array(15) = ComboBox_PCI15
        PCI_Array(16) = ComboBox_PCI16

        PCI_Clear_Array(1) = Button_ClearPCI1
        PCI_Clear_Array(2) = Button_ClearPCI2
        PCI_Clear_Array(3) = Button_ClearPCI3
        PCI_Clear_Array(4) = Button_ClearPCI4
        PCI_Clear_Array(5) = Button_ClearPCI5
        PCI_Clear_Array(6) = Button_ClearPCI6
        PCI_Clear_Array(7) = Button_ClearPCI7
        PCI_Clear_Array(8) = Button_ClearPCI8
        PCI_Clear_Array(9) = Button_ClearPCI9
        PCI_Clear_Array(10) = Button_ClearPCI10
        PCI_Clear_Array(11) = Button_ClearPCI11
        PCI_Clear_Array(12) = Button_ClearPCI12
        PCI_Clear_Array(13) = Button_ClearPCI13
        PCI_Clear_Array(14) = Button_ClearPCI14
        PCI_Clear_Array(15) = Button_ClearPCI15
        PCI_Clear_Array(16) = Button_ClearPCI16

        OnboardFC_GroupBox_Array(1) = GroupBox_FC0a
        OnboardFC_GroupBox_Array(2) = GroupBox_FC0b
        OnboardFC_GroupBox_Array(3) = GroupBox_FC0c
        OnboardFC_GroupBox_Array(4) = GroupBox_FC0d
        OnboardFC_GroupBox_Array(5) = GroupBox_FC0e
        OnboardFC_GroupBox_Array(6) = GroupBox_FC0f
        OnboardFC_GroupBox_Array(7) = GroupBox_FC0g
        OnboardFC_GroupBox_Array(8) = GroupBox_FC0h

        OnboardFC_Target_Radiobutton_Array(1) = RadioButton_0a_Target
        OnboardFC_Target_Radiobutton_Array(2) = RadioButton_0b_Target
        OnboardFC_Target_Radiobutton_Array(3) = RadioButton_0c_Target
        OnboardFC_Target_Radiobutton_Array(4) = RadioButton_0d_Target
        OnboardFC_Target_Radiobutton_Array(5) = RadioButton_0e_Target
        OnboardFC_Target_Radiobutton_Array(6) = RadioButton_0f_Target
        OnboardFC_Target_Radiobutton_Array(7) = RadioButton_0g_Target
        OnboardFC_Target_Radiobutton_Array(8) = RadioButton_0h_Target

        OnboardFC_Initiator_Radiobutton_Array(1) = RadioButton_0a_Init
        OnboardFC_Initiator_Radiobutton_Array(2) = RadioButton_0b_Init
        OnboardFC_Initiator_Radiobutton_Array(3) = RadioButton_0c_Init
        OnboardFC_Initiator_Radiobutton_Array(4) = RadioButton_0d_Init
        OnboardFC_Initiator_Radiobutton_Array(5) = RadioButton_0e_Init
        OnboardFC_Initiator_Radiobutton_Array(6) = RadioButton_0f_Init
        OnboardFC_Initiator_Radiobutton_Array(7) = RadioButton_0g_Init
        OnboardFC_Initiator_Radiobutton_Array(8) = RadioButton_0h_Init

        ' All PCI combo boxes and onboard FC groups start hidden.
        For bay As Int64 = 1 To PCIMaxCount
            PCI_Array(bay).Visible = False
        Next

        For bay As Int64 = 1 To OnboardFCMaxCount
            OnboardFC_GroupBox_Array(bay).Visible = False
        Next


        ' The added clause begins with " and", so the binding source must already have a filter.
        ' Platforms whose EOA is before today are hidden; the date is turned into text in the
        ' current culture.
        If Not ASPEN_Settings("OptionShowEOAPlatforms") Then
            Me.BindingSource1.Filter &= " and (EOA is null or EOA>='" & DateTime.Today & "')"
        End If
        ' Bring shelfs PCI cards from SynergyDB

        For Each PCIiCard As SDSCardModelRow In DM1.SDSCardModel
            ' Every card model is offered in every slot's combo box.
            For bay As Int64 = 1 To PCIMaxCount

                PCI_Array(bay).Items.Add(PCIiCard.SDSCardModel)
            Next
        Next

        ' The model list is bound once the slot arrays exist, since selecting a model fills them.
        BindingSource1.DataSource = Me.DM1
        ' Starts with no model selected, so no platform is chosen when the control first loads.
        Combo_Model.SelectedIndex = -1
        TextBox_ONTAPVersion.Visible = False
    End Sub

    Private Sub CheckBox_Clustered_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_Clustered.CheckedChanged

        Dim Mark As Boolean = CheckBox_Clustered.Checked

        Label_Partner.Enabled = Mark
        NumericUpDown_PartnerCabinet.Enabled = Mark
        TextBox_PartnerCabinet.Enabled = Mark
        NumericUpDown_PartnerSlot.Enabled = Mark
        TextBox_PartnerHostname.Enabled = Mark
        TextBox_PartnerSerial.Enabled = Mark
        Label_PartnerHostname.Enabled = Mark
        CheckBox_FabricMC.Enabled = Mark
        CheckBox_StrechMC.Enabled = Mark
        ComboBox_CFMode.Enabled = Mark

        ' For single-enclosure FAS20x0 models (matching "FAS20*0", such as FAS2050), the partner's
        ' cabinet and slot fields stay disabled even when clustered.
        If singleEnclosure And (Me.Model Like "FAS20*0") Then
            NumericUpDown_PartnerCabinet.Enabled = False
            TextBox_PartnerCabinet.Enabled = False
            NumericUpDown_PartnerSlot.Enabled = False
        End If

        Label_PCINote.Visible = Mark

        ' Clustering changes which MetroCluster options are allowed, so their state is worked out
        ' again before the control refreshes.
        shouldFMCEnable()

        UpdateMe()

    End Sub

    Private Sub CheckBox_FCP_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_FCP.CheckedChanged


        Dim Mark As Boolean = CheckBox_FCP.Checked

        ' The CF mode can only be chosen when the system is clustered and FCP is licensed; in any
        ' other case it is disabled.
        If CheckBox_Clustered.Checked Then
            ComboBox_CFMode.Enabled = Mark
        Else
            ComboBox_CFMode.Enabled = False
        End If
        UpdateMe()

    End Sub

End Class
