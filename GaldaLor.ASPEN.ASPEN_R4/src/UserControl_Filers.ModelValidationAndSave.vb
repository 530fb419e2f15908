Imports GaldaLor.Synergy.Data

Partial Public Class UserControl_Filers
    Inherits GaldaLor.ASPEN.ASPEN_R4.SDSBaseUserControl

    ''' <summary>
    ''' Rebuilds everything that depends on the chosen model. It refills the OS version and CF mode
    ''' lists, derives per-controller port and slot counts, sets the clustered flag and
    ''' partner-field access, places new records in cabinets, and shows or hides the PCI, onboard
    ''' FC, disk ownership and stretch controls. It finishes with shouldFMCEnable and UpdateMe. Any
    ''' exception goes to HandleEx, which can leave the controls only partly refreshed.
    ''' </summary>
    Private Sub Combo_Model_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo_Model.SelectedIndexChanged
        Dim platform As DM.PlatformModelRow
        Dim adapters As DataView
        ' An empty model, which ClearForm assigns, leaves every dependent control as it is.
        Select Case Model
            Case ""
                Exit Sub
        End Select

        adapters = New DataView
        Try
            'Clear the ONTAP and Cfmode Version combos
            Me.ComboBox_OntapVersion.Items.Clear()
            ''Update the ONTAP combo based on the current model
            For Each mV As Data.DataRowView In CalreRix.SynergyDataManager.getInstance.getOSbyModel(Model)
                ' Versions whose text contains "Cluster-Mode" are never offered, so the list holds
                ' only the other releases for this model.
                If Not mV("Version").Contains("Cluster-Mode") Then
                    Me.ComboBox_OntapVersion.Items.Add(mV("Version"))
                End If
            Next
            ' "Other" is always added as the last entry; check_for_completeness treats it as a
            ' free entry that must still match a known version for the model.
            Me.ComboBox_OntapVersion.Items.Add("Other")

            Me.ComboBox_CFMode.Items.Clear()

            ''Update the CFMode combo based on the current model
            For Each CFMode As String In CalreRix.ASPEN_Util.getCFModes(Model)
                Me.ComboBox_CFMode.Items.Add(CFMode)
            Next

            platform = CalreRix.SynergyDataManager.getInstance.getGaldaLorPlatform(Model)
            Dim platformfamily = platform.PlatformFamilyRow
            ' The platform row holds chassis-wide counts; dividing by this factor turns them into
            ' per-controller figures.
            Dim factor = CalreRix.SynergyDataManager.getInstance.GetPortCalculationFactor(platform)

            ' "/" gives a Double, which VB rounds half-to-even when it is stored in the Long
            ' field. For example, 8 slots with factor 2 gives 4, and 3 slots with factor 2 gives
            ' 1.5, which becomes 2.
            maxPCI = platform.PCISlotCount / factor ' we should expect to have 3 lists here based on the slot counts in each.
            onboardFC = platform.FCPortCount / factor
            onboardEthernet = platform.EthernetPortCount / factor

            ''get the rack unit value, set the global variable for use in other places
            rackunits = helper.GetControllerRackUnits(platform)

            ' Only the exact string "yes" marks the platform as high-availability; any other value
            ' leaves the box unchecked.
            Me.CheckBox_Clustered.Checked = IIf(platform.IsHighAvailability = "yes", True, False)
            ' The checkbox stays locked, so its value always comes from the platform data.
            Me.CheckBox_Clustered.Enabled = False 'Added as part of UI changes in QTI40.

            ' This needs the clustered flag set just above, so the two steps must stay in this
            ' order.
            singleEnclosure = CalreRix.ASPEN_Util.isSingleEnclosure(Nothing, Model, Me.CheckBox_Clustered.Checked)
            Dim partnerEnabledValue As Boolean = True

            ' Partner fields are editable only for a clustered pair in separate enclosures; a
            ' single enclosure always disables them.
            If singleEnclosure Then
                partnerEnabledValue = False
            Else
                partnerEnabledValue = CheckBox_Clustered.Checked
            End If

            ''only do this for new records
            If CurrentRecordID < 0 Then
                ''automatically set cabinet and slot information
                primary_cab_slot = CLng(18)
                ' New records always start the primary controller at cabinet 1, slot 18.
                primary_cab = CStr(1)

                ' Taller controllers go to cabinet 2 at the same slot. Shorter ones share cabinet
                ' 1 at slot 21. With 3 rack units the gap is 21-18=3, and the overlap test in
                ' check_for_completeness (rackunits > gap) passes because 3 > 3 is false.
                If rackunits > 3 Then
                    partner_cab_slot = CLng(18)
                    partner_cab = CStr(2)
                Else
                    partner_cab_slot = CLng(21)
                    partner_cab = CStr(1)
                End If

                'Set values back down the form
                NumericUpDown_PrimarySlot.Value = primary_cab_slot
                ' The Long slot values are converted to the Decimal Value of the up-down controls.
                NumericUpDown_PartnerSlot.Value = partner_cab_slot
                If RadioButton_GaldaLorCabinet.Checked Then
                    ' The cabinet strings are converted to the up-down Decimal values here; the
                    ' text boxes take them as typed text.
                    NumericUpDown_PrimaryCabinet.Value = primary_cab
                    NumericUpDown_PartnerCabinet.Value = partner_cab
                Else
                    TextBox_PrimaryCabinet.Text = primary_cab
                    TextBox_PartnerCabinet.Text = partner_cab
                    TextBox_PrimaryCabinet.Enabled = True
                End If
            End If

            ''disable partner cabinet and slot
            NumericUpDown_PartnerCabinet.Enabled = partnerEnabledValue
            TextBox_PartnerCabinet.Enabled = partnerEnabledValue
            NumericUpDown_PartnerSlot.Enabled = partnerEnabledValue
            TextBox_PartnerSerial.Enabled = partnerEnabledValue
            ' With a clustered single enclosure, the partner serial stays editable even though the
            ' other partner fields are disabled.
            If singleEnclosure And Me.CheckBox_Clustered.Checked Then
                TextBox_PartnerSerial.Enabled = True
            End If

            'enable PCI
            For I As Long = 1 To PCIMaxCount Step 1
                ' Slots 1 to maxPCI are shown with their clear buttons and the rest are hidden.
                ' Index 0 of each array is never touched by these loops.
                If Me.maxPCI >= I Then
                    PCI_Array(I).Visible = True
                    PCI_Clear_Array(I).Visible = True
                Else
                    PCI_Array(I).Visible = False
                    PCI_Clear_Array(I).Visible = False
                End If
            Next

            'enable onboard FC port groupboxes
            For I As Long = 1 To OnboardFCMaxCount Step 1
                If Me.onboardFC >= I Then
                    OnboardFC_GroupBox_Array(I).Visible = True
                Else
                    OnboardFC_GroupBox_Array(I).Visible = False
                End If
            Next

            ' For these two models the generic count-based layout is overridden: group 1 is hidden
            ' and group 3 is shown.
            If Model = "FAS250" Or Model = "FAS270" Then
                OnboardFC_GroupBox_Array(1).Visible = False
                OnboardFC_GroupBox_Array(3).Visible = True
            End If

            ' Like "*32*" matches any model whose name contains "32" anywhere. Groups 5 to 8 keep
            ' the visibility set by the loop above.
            If Model Like "*32*" Then
                OnboardFC_GroupBox_Array(1).Visible = False
                OnboardFC_GroupBox_Array(2).Visible = False
                OnboardFC_GroupBox_Array(3).Visible = True
                OnboardFC_GroupBox_Array(4).Visible = True
            End If

            ' The listed families and models force disk ownership on. The bracket pattern matches
            ' exactly two model names. Only the FAS3100 family leaves the box editable; every
            ' other model gets it unchecked and editable.
            If platformfamily.Name = "FAS6000" Or Model Like "FAS30[47]0" Or platformfamily.Name = "FAS3100" Or Model Like "FAS270" Or platformfamily.Name = "FAS2000" Then
                Me.CheckBox_SoftwareDiskOwnership.Checked = True
                If platformfamily.Name = "FAS3100" Then
                    Me.CheckBox_SoftwareDiskOwnership.Enabled = True
                Else
                    Me.CheckBox_SoftwareDiskOwnership.Enabled = False
                End If
            Else
                Me.CheckBox_SoftwareDiskOwnership.Checked = False
                Me.CheckBox_SoftwareDiskOwnership.Enabled = True
            End If

            ' The stretch option applies only to chassis holding more than one controller. When it
            ' is hidden it is also unchecked, so a stale tick cannot reach the shelf-type checks
            ' run on save.
            If (platform.ControllerCountPerChassis > 1) Then
                Me.CheckBox_StrechMC.Visible = True
            Else
                Me.CheckBox_StrechMC.Visible = False
                Me.CheckBox_StrechMC.Checked = False
            End If

            shouldFMCEnable()

            UpdateMe()
        Catch ex As Exception
            CalreRix.ASPEN_Util.HandleEx(ex)
        End Try


    End Sub

    ''' <summary>
    ''' Warns about a hostname already used by another record, passing CurrentRecordID so the record
    ''' does not clash with itself. The error text set here is what check_for_completeness later
    ''' reads. A duplicate leaves the label showing the previous name.
    ''' </summary>
    Private Sub TextBox_Hostname_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Hostname.TextChanged
        If helper.CheckForExistingFilerName(Me.TextBox_Hostname.Text, Me.CurrentRecordID) Then
            ErrorProvider1.SetError(Me.TextBox_Hostname, "Duplicate Hostname")
        Else
            ErrorProvider1.SetError(Me.TextBox_Hostname, "")
            Label_PrimaryHostname.Text = TextBox_Hostname.Text
            ' Long names are cut for the label. A 15-character name shows its first 12 characters
            ' plus "...", and the tooltip carries the full trimmed name.
            If TextBox_Hostname.Text.Length > 12 Then
                Label_PrimaryHostname.Text = TextBox_Hostname.Text.Substring(0, 12) & "..."
            End If
            ToolTip1.SetToolTip(Label_PrimaryHostname, TextBox_Hostname.Text.Trim)
        End If
        UpdateMe()

    End Sub

    ''' <summary>
    ''' This mirrors the primary handler. A partner name equal to the primary is not caught here;
    ''' check_for_completeness compares the two.
    ''' </summary>
    Private Sub TextBox_PartnerHostname_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_PartnerHostname.TextChanged

        If helper.CheckForExistingFilerName(Me.TextBox_PartnerHostname.Text, Me.CurrentRecordID) Then
            ErrorProvider1.SetError(Me.TextBox_PartnerHostname, "Duplicate Hostname")
        Else
            ErrorProvider1.SetError(Me.TextBox_PartnerHostname, "")
            Label_PartnerHostname.Text = TextBox_PartnerHostname.Text
            If TextBox_PartnerHostname.Text.Length > 12 Then
                Label_PartnerHostname.Text = TextBox_PartnerHostname.Text.Substring(0, 12) & "..."
            End If
            ToolTip1.SetToolTip(Label_PartnerHostname, TextBox_PartnerHostname.Text.Trim)
        End If
        UpdateMe()

    End Sub

    ''' <summary>
    ''' Runs the checks in a fixed order and stops at the first failure, showing a message and
    ''' focusing the field where it can. It returns True only when every check passes. Besides
    ''' validating, it sets the serial-number error icons and calls UpdateMe on success, and
    ''' Button_SaveController_Click saves only when this returns True.
    ''' </summary>
    Public Function check_for_completeness() As Boolean


        If Me.Combo_Model.Text = "" Then
            MsgBox("Select a filer model")
            Combo_Model.DroppedDown = True
            Return False
        ElseIf Me.TextBox_Hostname.Text.Trim = "" Then
            MsgBox("Hostname required for Primary Filer")
            Me.TextBox_Hostname.Select()
            Return False
        ElseIf ErrorProvider1.GetError(Me.TextBox_Hostname) <> "" Then
            Return False
        Else
            Dim isExistingFiler As Boolean = False

            ' A saved record whose first filer row is marked ExistingObject skips the hostname
            ' format rule. The lookup expects the cluster to have at least one filer row.
            If Me.CurrentRecordID > -1 Then
                If Me.FilerDS.StorageSystem.FindByClusterID(CInt(Me.CurrentRecordID)).GetFilerRows()(0).ExistingObject Then
                    isExistingFiler = True
                End If
            End If

            '-- Required for Valid ASPEN Name
            If Not isExistingFiler Then
                If Not CalreRix.ASPEN_Util.IsValidHostName(Me.TextBox_Hostname.Text.Trim()) Then
                    If MsgBox("Invalid Primary Filer name", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.OkCancel, "Invalid name") = MsgBoxResult.Retry Then
                        Me.TextBox_Hostname.Focus()
                        Me.TextBox_Hostname.SelectAll()
                    End If
                    Return False
                End If
            End If

            ' The version must be non-empty, contain a dot, and be at least 7.0, in that order. If
            ' "Other" was picked, it must also have a closest match in the data for this model.
            If Me.ONTAP_Version = "" Then
                '-- Required for ONTAP7_Version
                MsgBox("Please specify the version of DataONTAP being run on this filer.")
                Return False
            ElseIf Not ONTAP_Version.Contains(".") Then
                '-- Required for ONTAP7_Version
                MsgBox("Please enter valid ONTAP version.")
                Me.ComboBox_OntapVersion.Focus()
                Return False
                '-- Required for ONTAP7_Version
            ElseIf Not CalreRix.ASPEN_Util.isValidONTAPVersion(ONTAP_Version, "7.0", True) Then
                MsgBox("ONTAP Version must be 7.0 or higher.")
                Me.ComboBox_OntapVersion.Focus()
                Return False

            ElseIf CalreRix.ASPEN_Util.GetComboBoxValue(Me.ComboBox_OntapVersion, Nothing) = "Other" Then
                If CalreRix.SynergyDataManager.getInstance.TryFindTheMostMatchedONTAPVersionInDM(Model, ONTAP_Version) Is Nothing Then
                    MsgBox(CalreRix.ASPEN_Util.GetInvalidPlatformOSCombinationMessage(Model, ONTAP_Version), , CalreRix.ASPEN_Util.GetInvalidPlatformOSCombinationTitle())
                    Return False
                End If
            End If

            ' Partner checks run only for clustered controllers; an unclustered record never looks
            ' at the partner hostname.
            If Me.CheckBox_Clustered.Checked Then
                If Me.TextBox_PartnerHostname.Text.Trim = "" Then
                    MsgBox("Hostname required for Partner Filer")
                    Me.TextBox_PartnerHostname.Select()
                    Return False
                ElseIf ErrorProvider1.GetError(Me.TextBox_PartnerHostname) <> "" Then
                    Return False
                End If

                If Not isExistingFiler Then
                    '--- Partner filer
                    If Not CalreRix.ASPEN_Util.IsValidHostName(Me.TextBox_PartnerHostname.Text) Then
                        If MsgBox("Invalid Partner Filer name", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.OkCancel, "Invalid name") = MsgBoxResult.Retry Then
                            Me.TextBox_PartnerHostname.Focus()
                            Me.TextBox_PartnerHostname.SelectAll()
                        End If
                        Return False
                    End If
                End If

                'Check for shared cabinets
                If CalreRix.SDS_Globals.Feature_Advanced Then
                    ' Only the numeric cabinet controls are compared, so the overlap test applies
                    ' when both controllers are in the same numbered cabinet.
                    If NumericUpDown_PartnerCabinet.Value = NumericUpDown_PrimaryCabinet.Value Then
                        If Me.rackunits > 0 Then
                            ' Worked example with 4 rack units: slots 18 and 20 give a gap of 2,
                            ' and 4 > 2 rejects the placement. Slots 18 and 22 give 4, which
                            ' passes. A single enclosure, or rackunits of 0, skips the test.
                            Dim rack_diff As Long = CLng(Math.Abs(NumericUpDown_PrimarySlot.Value - NumericUpDown_PartnerSlot.Value))
                            If (Not singleEnclosure) And (Me.rackunits > rack_diff) Then 'if the rack_size is larger then the diff in slot numbers, we have a problem
                                MsgBox("Primary filer at cabinet slot: " & NumericUpDown_PrimarySlot.Value & " and" & vbLf & _
                                    "Partner filer at cabinet slot: " & NumericUpDown_PartnerSlot.Value & vbLf & "are overlapping by " & rack_diff & " rack units.  Please move further apart.")
                                NumericUpDown_PrimarySlot.Select()
                                Return False
                            End If
                        End If
                    End If
                End If

                ' The raw, untrimmed texts are compared, so names that differ only by surrounding
                ' spaces pass this check.
                If Me.TextBox_PartnerHostname.Text = Me.TextBox_Hostname.Text Then
                    MsgBox("Hostnames for primary and partner filer are the same.  Please change one of them.")
                    Me.TextBox_PartnerHostname.Select()
                    Return False
                End If
            End If

            '-- Required for ONTAP7_Version
            Dim myErrorMessage As Object = ""
            ' On failure, the text in myErrorMessage is shown on the field's error icon and
            ' validation stops.
            If validateSerialNumber(TextBox_PrimarySerial.Text.Trim(), myErrorMessage) Then
                ErrorProvider2.SetError(TextBox_PrimarySerial, "")
                UpdateMe()
            Else
                ErrorProvider2.SetError(TextBox_PrimarySerial, myErrorMessage)
                Return False
            End If

            ' The message is reset before the partner check so the primary's text cannot carry
            ' over.
            myErrorMessage = ""
            ' The partner serial is validated even for unclustered records; whether an empty value
            ' passes is decided by validateSerialNumber.
            If validateSerialNumber(TextBox_PartnerSerial.Text.Trim(), myErrorMessage) Then
                ErrorProvider2.SetError(TextBox_PartnerSerial, "")
                UpdateMe()
            Else
                ErrorProvider2.SetError(TextBox_PartnerSerial, myErrorMessage)
                Return False
            End If
            ' Below 7.3.2, target FC cards and onboard target ports cannot be combined. For
            ' example, 7.3.1 with one target card and one onboard target port is rejected, while
            ' 7.3.2 or later allows it.
            Dim mixedPortsNotAllowed As Boolean = (Not CalreRix.ASPEN_Util.isValidONTAPVersion(Me.ONTAP_Version, "7.3.2", True) AndAlso Me.CountTargetPCICards > 0)
            If mixedPortsNotAllowed And Me.CountTargetOnboardPorts > 0 Then
                MsgBox("Cannot mix Onboard FC  ports configured as target and Target FC Cards.")
                Return False
            End If
            'changes to addd one more common check for Sas Ports in any position.
            CheckForSASPort(ComboBox_PCI1)
            CheckForSASPort(ComboBox_PCI2)
            CheckForSASPort(ComboBox_PCI3)
            CheckForSASPort(ComboBox_PCI4)
            CheckForSASPort(ComboBox_PCI5)
            CheckForSASPort(ComboBox_PCI6)
            CheckForSASPort(ComboBox_PCI7)
            CheckForSASPort(ComboBox_PCI8)
            CheckForSASPort(ComboBox_PCI9)
            CheckForSASPort(ComboBox_PCI10)
            CheckForSASPort(ComboBox_PCI11)
            CheckForSASPort(ComboBox_PCI12)
            CheckForSASPort(ComboBox_PCI13)
            CheckForSASPort(ComboBox_PCI14)
            CheckForSASPort(ComboBox_PCI15)
            CheckForSASPort(ComboBox_PCI16)
            Return True

        End If

    End Function

    ''' <summary>
    ''' Counts slots whose selected card is of FC type with port mode "Target". Empty slots are
    ''' skipped, but a hidden slot that still holds a selection is counted.
    ''' </summary>
    Public Function CountTargetPCICards() As Long
        Dim count As Long = 0
        For I As Long = 1 To PCIMaxCount Step 1
            If PCI_Array(I).SelectedItem IsNot Nothing Then
                Dim card As String = PCI_Array(I).SelectedItem.ToString
                If CalreRix.ASPEN_Util.CardType(card) = CalreRix.SDS_Globals.PCICardType.FC AndAlso CalreRix.ASPEN_Util.GetPortMode(card) = "Target" Then
                    count = count + 1
                End If
            End If
        Next
        Return count
    End Function

    ''' <summary>
    ''' Counts onboard groups set to target across every group up to OnboardFCMaxCount, whether the
    ''' group is visible or not.
    ''' </summary>
    Public Function CountTargetOnboardPorts() As Long
        Dim count As Long = 0
        For I As Long = 1 To OnboardFCMaxCount Step 1
            If OnboardFC_Target_Radiobutton_Array(I).Checked Then
                count = count + 1
            End If
        Next
        Return count
    End Function

    ''' <summary>
    ''' Returns the panel to its new-record state. CurrentRecordID is set to -1 last, so the next
    ''' save adds a record rather than modifying one.
    ''' </summary>
    Public Sub ClearForm()
        '** common items
        Me.PrimaryFiler_Hostname = ""
        Me.PartnerFiler_Hostname = ""

        Me.ComboBox_OntapVersion.SelectedIndex = -1
        Me.ComboBox_OntapVersion.Items.Clear()
        Me.TextBox_ONTAPVersion.Visible = False
        Me.CheckBox_FabricMC.Enabled = False
        Me.CheckBox_FabricMC.Checked = False

        Me.ComboBox_CFMode.SelectedIndex = -1
        Me.ComboBox_FAS2000_Disk.Visible = False
        Me.NumericUpDown_FAS2000_Disk.Visible = False
        Me.Label_FAS2000_Disk.Visible = False
        Me.Label_FMCSwitchType.Visible = False
        Me.Label_FMCSwitchLabel.Visible = False
        Me.Label_FMCSwitchType.Text = ""
        GroupBox_switch.Visible = False

        ' Clustered is reset to True; the next model change sets it again from the platform data.
        Me.Clustered = True
        Me.SoftwareDiskOwnership = False
        Me.Model = ""
        Me.PrimaryFiler_SerialNumber = ""
        Me.PartnerFiler_SerialNumber = ""

        Me.Label_PrimaryHostname.Text = "Primary"
        Me.Label_PartnerHostname.Text = "Partner"

        Me.CheckBox_StrechMC.Checked = False

        ' Only enabled PCI combos are cleared; a disabled one keeps its selection and still counts
        ' in CountTargetPCICards.
        For I As Long = 1 To PCIMaxCount Step 1
            If Me.PCI_Array(I).Enabled Then
                Me.PCI_Array(I).SelectedItem = Nothing
            End If
        Next

        ' This selects the initiator button in every enabled onboard group.
        For I As Long = 1 To OnboardFCMaxCount Step 1
            If Me.OnboardFC_Initiator_Radiobutton_Array(I).Enabled Then
                Me.OnboardFC_Initiator_Radiobutton_Array(I).Select()
            End If
        Next

        CalreRix.ASPEN_Util.UpdateSaveButton(Me.Button_Save, CalreRix.ASPEN_Util.SaveMode.Add, "")
        Me.CurrentRecordID = -1

    End Sub


    ''' <summary>
    ''' Recursively blanks text boxes, combo selections and check boxes in ctrl and all its
    ''' children. It stops at a NumericUpDown so the edit box inside it is not blanked.
    ''' </summary>
    Private Sub ClearControls(ByVal ctrl As Control)
        If TypeOf ctrl Is TextBox Then ctrl.Text = ""
        If TypeOf ctrl Is ComboBox Then CType(ctrl, ComboBox).SelectedItem = ""
        If TypeOf ctrl Is CheckBox Then CType(ctrl, CheckBox).Checked = False
        If TypeOf ctrl Is NumericUpDown Then Exit Sub
        Dim childCtrl As Control
        For Each childCtrl In ctrl.Controls
            ClearControls(childCtrl)
        Next
    End Sub


    ''' <summary>
    ''' Saves only after check_for_completeness passes; otherwise the button is reset to Modify or
    ''' Add according to CurrentRecordID. For a saved record, each of the four shelf stack types is
    ''' rechecked before the row is rewritten. Each early exit leaves the form filled and raises no
    ''' Updated event. A successful save clears the form and raises Updated.
    ''' </summary>
    Private Sub Button_SaveController_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Save.Click

        Dim new_ID As Integer = -1
        If Not check_for_completeness() Then
            If (CurrentRecordID >= 0) Then
                CalreRix.ASPEN_Util.UpdateSaveButton(Button_Save, CalreRix.ASPEN_Util.SaveMode.Modify, "")
            Else
                CalreRix.ASPEN_Util.UpdateSaveButton(Button_Save, CalreRix.ASPEN_Util.SaveMode.Add, "")
            End If
        Else
            If CurrentRecordID >= 0 Then
                Dim shelfStack As CalreRix.FilerDataSet.StorageSystemRow = Me.FilerDS.StorageSystem.FindByClusterID(CInt(CurrentRecordID))
                ' When the new settings no longer qualify for this stack type and the cluster
                ' already has such a stack, the version and model must still support it, or the
                ' save is abandoned.
                If Not CalreRix.ASPEN_Util.IsDS4243Controller(Me.CheckBox_FabricMC.Checked, Me.CheckBox_StrechMC.Checked, Me.Model, Me.ONTAP_Version) Then
                    ' The filter is built by concatenation; for record 5 it reads "ClusterID = 5
                    ' And (StackType = 'DS4243')".
                    If FilerDS.ShelfStack.Select("ClusterID = " & CurrentRecordID & " And (StackType = 'DS4243')").Length > 0 Then
                        Dim VersionCheckDS4243 As Boolean = CalreRix.ASPEN_Util.isValidONTAPVersion(ONTAP_Version, "7.3.2", True)
                        Dim ModelCheckDS4243 As Boolean = CalreRix.ASPEN_Util.IsDS4243Model(Me.Model)
                        If (Not VersionCheckDS4243) Or (Not ModelCheckDS4243) Then
                            MsgBox("You have already created SAS/SATA stack, Selected version or model does not support DS4243 controller")
                            Exit Sub
                        End If
                    End If
                End If
                If Not CalreRix.ASPEN_Util.IsDS2246Controller(Me.CheckBox_FabricMC.Checked, Me.CheckBox_StrechMC.Checked, Me.Model, Me.ONTAP_Version) Then
                    If FilerDS.ShelfStack.Select("ClusterID = " & CurrentRecordID & " And StackType = 'DS2246'").Length > 0 Then
                        Dim VersionCheckDS2246 As Boolean = CalreRix.ASPEN_Util.isValidONTAPVersion(ONTAP_Version, "7.3.3", True)
                        Dim ModelCheckDS2246 As Boolean = CalreRix.ASPEN_Util.IsDS4243Model(Me.Model)
                        If (Not VersionCheckDS2246) Or (Not ModelCheckDS2246) Then
                            MsgBox("You have already created DS2246 stack, Selected version or model does not support DS2246 controller")
                            Exit Sub
                        End If
                    End If
                End If
                If Not CalreRix.ASPEN_Util.IsDS4486Controller(Me.CheckBox_FabricMC.Checked, Me.CheckBox_StrechMC.Checked, Me.Model, Me.ONTAP_Version) Then
                    If FilerDS.ShelfStack.Select("ClusterID = " & CurrentRecordID & " And StackType = 'DS4486'").Length > 0 Then
                        Dim VersionCheckDS4486 As Boolean = CalreRix.ASPEN_Util.isValidONTAPVersion(ONTAP_Version, "8.1.1rc1 7-Mode", True)
                        Dim ModelCheckDS4486 As Boolean = CalreRix.ASPEN_Util.IsDS4486Model(Me.Model)
                        If (Not VersionCheckDS4486) Or (Not ModelCheckDS4486) Then
                            MsgBox("You have already created DS4486 stack, Selected version or model does not support DS4486 controller")
                            Exit Sub
                        End If
                    End If
                End If
                If Not CalreRix.ASPEN_Util.IsDS4246Controller(Me.CheckBox_FabricMC.Checked, Me.CheckBox_StrechMC.Checked, Me.Model, Me.ONTAP_Version) Then
                    If FilerDS.ShelfStack.Select("ClusterID = " & CurrentRecordID & " And StackType = 'DS4246'").Length > 0 Then
                        Dim VersionCheckDS4246 As Boolean = CalreRix.ASPEN_Util.isValidONTAPVersion(ONTAP_Version, "7.3.2", True)
                        Dim ModelCheckDS4246 As Boolean = CalreRix.ASPEN_Util.IsDS4246Model(Me.Model)
                        If (Not VersionCheckDS4246) Or (Not ModelCheckDS4246) Then
                            MsgBox("You have already created DS4246 stack, Selected version or model does not support DS4246 controller")
                            Exit Sub
                        End If
                    End If
                End If

                'in flex vol feature list there is an option of flexvol configured state when flexible destroy capacity is enabled for the controller.
                'through this code we need to find if the controller is used where variable is set.
                CheckFlexVolDestroyOption()
                ' Existing records are rewritten under their own ID. New records pass -1 and get a
                ' new ID back.
                Me.MakeDataRows(CInt(CurrentRecordID))
            Else
                new_ID = Me.MakeDataRows(-1)
            End If

            Me.ClearForm()
            RaiseEvent Updated(Me, Nothing)
        End If

    End Sub

    Private Declare Function DestroyIcon Lib "user32.dll" (ByVal hIcon As IntPtr) As Boolean

    ''' <summary>
    ''' InitializeComponent must run first, because the lines after it use designer-created
    ''' components. It then keeps the catalogue in DM1 (Load binds BindingSource1 to it), a
    ''' reference to the StorageSystem table, and loads the warning icon for ErrorProvider2.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.DM1 = CalreRix.SynergyDataManager.getInstance.getDM()
        Me.myStorageSystemTable = FilerDS.StorageSystem
        ' The error provider keeps a copy of the icon; the Windows handle is destroyed (user32
        ' exists on Windows only).
        Dim hIcon As IntPtr = My.Resources.Resource1.Alert_or_Warning_1_16_n_p.GetHicon()
        Me.ErrorProvider2.Icon = CType(System.Drawing.Icon.FromHandle(hIcon).Clone(), System.Drawing.Icon)
        If Environment.OSVersion.Platform = PlatformID.Win32NT Then DestroyIcon(hIcon)

    End Sub

    ''' <summary>
    ''' -1 marks a new, unsaved record. A value of 0 or more is the ClusterID of the record being
    ''' edited, and it decides Add versus Modify behaviour throughout.
    ''' </summary>
    Public Property CurrentRecordID As Long = -1


    ''' <summary>
    ''' The onboard arrays below are sized from this value when the control is constructed, so
    ''' changing it later changes the loop bounds without resizing the arrays.
    ''' </summary>
    Public OnboardFCMaxCount As Long = 8
    ''' <summary>
    ''' Declared with upper bound 16, giving indexes 0 to 16; the loops use 1 to PCIMaxCount.
    ''' </summary>
    Dim PCI_Array(16) As ComboBox
    Dim OnboardFC_GroupBox_Array(OnboardFCMaxCount) As GroupBox
    Dim OnboardFC_Target_Radiobutton_Array(OnboardFCMaxCount) As RadioButton
    Dim OnboardFC_Initiator_Radiobutton_Array(OnboardFCMaxCount) As RadioButton
    Dim PCI_Clear_Array(16) As Button

    Private FilerHardwareDS As New DataSet

    'number of ports available on each controller
    Dim onboardEthernet As Long = 0
    Dim onboardEthernetMax As Long = 6
    ''' <summary>
    ''' Per-controller onboard FC count, set on each model change and used to decide how many
    ''' onboard groups are shown.
    ''' </summary>
    Dim onboardFC As Long = 0
    ''' <summary>
    ''' Rack units of the current model; 0 turns off the cabinet overlap test.
    ''' </summary>
    Dim rackunits As Long = 0
    ''' <summary>
    ''' Set on model change; it disables partner placement fields and skips the overlap test.
    ''' </summary>
    Dim singleEnclosure As Boolean = False
    ''' <summary>
    ''' Per-controller PCI slot count deciding how many PCI combos are visible.
    ''' </summary>
    Dim maxPCI As Long = 0

    'auto configurator varilables
    Dim primary_cab As String = CStr(1)
    ''' <summary>
    ''' Default cabinet values for new records, kept as strings because they are also written into
    ''' the cabinet text boxes.
    ''' </summary>
    Dim partner_cab As String = CStr(1)

    ''' <summary>
    ''' Default slots written to the up-down controls when a new record's model is chosen.
    ''' </summary>
    Dim primary_cab_slot As Long = 0
    Dim partner_cab_slot As Long = 0

    Dim populating As Boolean = False
    Dim mySwitchPortCount As Integer = 0

End Class
