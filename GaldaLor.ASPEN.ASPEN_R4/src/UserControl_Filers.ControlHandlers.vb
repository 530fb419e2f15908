Imports CalreRix.SDS_Globals
Imports CalreRix.SDS_Utilities
Imports CommonMath
Imports CalreRix

Partial Public Class UserControl_Filers
    Inherits SDSBaseUserControl

    ''' <summary>
    ''' Acts only when ASPEN_Util.isValidONTAPVersion returns False for ONTAP_Version against
    ''' "7.3.1" with the True flag. In that case every FlexVol commitment of "destroy" becomes an
    ''' empty string on the primary filer and, if there is one, on the partner filer.
    ''' CurrentRecordID must match a StorageSystem row, and PrimaryFilerID must match a Filer row,
    ''' because the Find results are used without a Nothing check.
    ''' </summary>
    Private Sub CheckFlexVolDestroyOption()
        If CalreRix.ASPEN_Util.isValidONTAPVersion(ONTAP_Version, "7.3.1", True) = False Then
            Dim srow As FilerDataSet.StorageSystemRow
            Dim fvrow As FilerDataSet.FlexVolRow
            Dim primaryPorts As Long = -1
            Dim partnerPorts As Long = -1

            srow = FilerDS.StorageSystem.FindByClusterID(CurrentRecordID)
            For Each fvrow In FilerDS.Filer.FindByFilerID(srow.PrimaryFilerID).GetFlexVolRows
                If fvrow.Commitment = "destroy" Then
                    fvrow.BeginEdit()
                    fvrow.Commitment = ""
                    fvrow.EndEdit()
                End If
            Next
            ' A null PartnerFilerID, or one that is zero or negative, skips the partner's volumes,
            ' so only the primary's are changed.
            If Not srow.IsPartnerFilerIDNull Then
                If srow.PartnerFilerID > 0 Then
                    For Each fvrow In FilerDS.Filer.FindByFilerID(srow.PartnerFilerID).GetFlexVolRows
                        If fvrow.Commitment = "destroy" Then
                            fvrow.BeginEdit()
                            fvrow.Commitment = ""
                            fvrow.EndEdit()
                        End If
                    Next
                End If
            End If
            ' AcceptChanges marks the cleared commitments as unchanged, so this correction does
            ' not appear as a pending edit. It also commits any other pending FlexVol edits at the
            ' same time.
            FilerDS.FlexVol.AcceptChanges()
        End If
    End Sub

#Region "Updating Filer Controls"

    ''' <summary>
    ''' Recomputes the save button state from the error texts that ErrorProvider1 holds for the two
    ''' hostname boxes and the two serial boxes, and that ErrorProvider2 holds for the two serial
    ''' boxes. Almost every handler below ends by calling it, so
    ''' any edit refreshes the button. A record with CurrentRecordID &gt;= 0 gets one of the
    ''' Modified modes and a negative ID gets one of the NotModified modes. In each pair the
    ''' ErrorExist mode is chosen if any of the four boxes has a non-empty error.
    ''' </summary>
    Public Sub UpdateMe()
        Dim isError As Boolean = False

        If ErrorProvider1.GetError(TextBox_Hostname) <> "" Then isError = True
        If ErrorProvider1.GetError(TextBox_PartnerHostname) <> "" Then isError = True
        If ErrorProvider1.GetError(TextBox_PrimarySerial) <> "" Or ErrorProvider2.GetError(TextBox_PrimarySerial) <> "" Then isError = True
        If ErrorProvider1.GetError(TextBox_PartnerSerial) <> "" Or ErrorProvider2.GetError(TextBox_PartnerSerial) <> "" Then isError = True

        If CurrentRecordID >= 0 Then
            CalreRix.ASPEN_Util.UpdateSaveButton(Button_Save, IIf(isError, CalreRix.ASPEN_Util.SaveMode.Modified_ErrorExist, CalreRix.ASPEN_Util.SaveMode.Modified_Save), "")
        Else
            CalreRix.ASPEN_Util.UpdateSaveButton(Button_Save, IIf(isError, CalreRix.ASPEN_Util.SaveMode.NotModified_ErrorExist, CalreRix.ASPEN_Util.SaveMode.NotModified_NoSave), "")
        End If
    End Sub

#End Region

    Private Sub Button_ClearController_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ClearController.Click
        ClearForm()
    End Sub

    ''' <summary>
    ''' The feature checkboxes, port role radio buttons, slot spinners, disk combo and cabinet text
    ''' boxes have no logic of their own. Their handlers only refresh the save button through
    ''' UpdateMe.
    ''' </summary>
    Private Sub CheckBox_RLM_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_RLM.CheckedChanged
        UpdateMe()
    End Sub

    Private Sub CheckBox_Multistore_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Multistore.CheckedChanged
        UpdateMe()
    End Sub

    Private Sub CheckBox_SyncMirror_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_SyncMirror.CheckedChanged
        UpdateMe()
    End Sub

    Private Sub CheckBox_SnapLockCompliance_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_SnapLockCompliance.CheckedChanged
        UpdateMe()
    End Sub

    Private Sub CheckBox_SnapLockEnterprise_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_SnapLockEnterprise.CheckedChanged
        UpdateMe()
    End Sub

    Private Sub CheckBox_SnapVaultSecodary_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_SnapVaultSecodary.CheckedChanged
        UpdateMe()
    End Sub

    Private Sub CheckBox_SnapVaultPrimary_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_SnapVaultPrimary.CheckedChanged
        UpdateMe()
    End Sub

    Private Sub CheckBox_SnapRestore_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_SnapRestore.CheckedChanged
        UpdateMe()
    End Sub

    Private Sub CheckBox_SnapMirror_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_SnapMirror.CheckedChanged
        UpdateMe()
    End Sub

    Private Sub CheckBox_iSCSI_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_iSCSI.CheckedChanged
        UpdateMe()
    End Sub

    Private Sub CheckBox_CIFS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_CIFS.CheckedChanged
        UpdateMe()
    End Sub

    Private Sub CheckBox_NFS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_NFS.CheckedChanged
        UpdateMe()
    End Sub

    ''' <summary>
    ''' Each slot combo box runs CheckForSASPort on itself first, so UpdateMe runs only after that
    ''' check has finished with the box.
    ''' </summary>
    Private Sub ComboBox_PCI5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_PCI5.SelectedIndexChanged
        CheckForSASPort(ComboBox_PCI5)
        UpdateMe()
    End Sub


    Private Sub ComboBox_PCI4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_PCI4.SelectedIndexChanged
        CheckForSASPort(ComboBox_PCI4)
        UpdateMe()
    End Sub


    Private Sub ComboBox_PCI3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_PCI3.SelectedIndexChanged
        CheckForSASPort(ComboBox_PCI3)
        UpdateMe()
    End Sub

    Private Sub ComboBox_PCI2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_PCI2.SelectedIndexChanged
        CheckForSASPort(ComboBox_PCI2)
        UpdateMe()
    End Sub

    ''' <summary>
    ''' Slot 1 alone has a model rule. For a Model matching "FAS2240*" (with Like, * matches any
    ''' tail) only the two dual-port items are accepted. Any other choice shows a message and sets
    ''' the selection to -1, which raises this handler again. That nested run skips the rule because
    ''' SelectedIndex is -1 and does the CheckForSASPort and UpdateMe work, so the outer run exits
    ''' without repeating it.
    ''' </summary>
    Private Sub ComboBox_PCI1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_PCI1.SelectedIndexChanged
        If ComboBox_PCI1.SelectedIndex > -1 Then
            If Model Like "FAS2240*" Then
                ' The empty Then branch is the accepted case; only the Else side acts.
                If ComboBox_PCI1.SelectedItem.ToString = "Ethernet (Dual Port)" Or ComboBox_PCI1.SelectedItem.ToString = "FC Initiator (Dual Port)" Then
                Else
                    MsgBox("Model " + Model + " only support Ethernet (Dual Port) and FC Initiator (Dual Port)")
                    ComboBox_PCI1.SelectedIndex = -1
                    Exit Sub
                End If
            End If
        End If
        CheckForSASPort(ComboBox_PCI1)
        UpdateMe()
    End Sub

    Private Sub ComboBox_PCI6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_PCI6.SelectedIndexChanged
        CheckForSASPort(ComboBox_PCI6)

        UpdateMe()
    End Sub

    Private Sub ComboBox_PCI7_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_PCI7.SelectedIndexChanged
        CheckForSASPort(ComboBox_PCI7)
        UpdateMe()
    End Sub

    Private Sub ComboBox_PCI8_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_PCI8.SelectedIndexChanged
        CheckForSASPort(ComboBox_PCI8)
        UpdateMe()
    End Sub

    Private Sub ComboBox_PCI9_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_PCI9.SelectedIndexChanged
        CheckForSASPort(ComboBox_PCI9)
        UpdateMe()
    End Sub

    ''' <summary>
    ''' Each onboard port letter has an Init button and a Target button. When they share a
    ''' container, one click raises CheckedChanged on both, so UpdateMe can run twice; it only
    ''' recomputes state, so the result is the same.
    ''' </summary>
    Private Sub RadioButton_0a_Init_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_0a_Init.CheckedChanged
        UpdateMe()
    End Sub

    Private Sub RadioButton_0a_Target_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_0a_Target.CheckedChanged
        UpdateMe()
    End Sub

    Private Sub RadioButton_0b_Target_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_0b_Target.CheckedChanged
        UpdateMe()
    End Sub

    Private Sub RadioButton_0b_Init_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_0b_Init.CheckedChanged
        UpdateMe()
    End Sub

    Private Sub RadioButton_0c_Init_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_0c_Init.CheckedChanged
        UpdateMe()
    End Sub

    Private Sub RadioButton_0h_Init_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_0h_Init.CheckedChanged
        UpdateMe()
    End Sub

    Private Sub RadioButton_0d_Target_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_0d_Target.CheckedChanged
        UpdateMe()
    End Sub

    Private Sub RadioButton_0d_Init_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_0d_Init.CheckedChanged
        UpdateMe()
    End Sub

    Private Sub RadioButton_0e_Init_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_0e_Init.CheckedChanged
        UpdateMe()
    End Sub

    Private Sub RadioButton_0e_Target_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_0e_Target.CheckedChanged
        UpdateMe()
    End Sub

    Private Sub RadioButton_0f_Target_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_0f_Target.CheckedChanged
        UpdateMe()
    End Sub

    Private Sub RadioButton_0f_Init_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_0f_Init.CheckedChanged
        UpdateMe()
    End Sub

    Private Sub RadioButton_0g_Init_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_0g_Init.CheckedChanged
        UpdateMe()
    End Sub

    Private Sub RadioButton_0g_Target_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_0g_Target.CheckedChanged
        UpdateMe()
    End Sub

    Private Sub RadioButton_0h_Target_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_0h_Target.CheckedChanged
        UpdateMe()
    End Sub

    Private Sub RadioButton_0c_Target_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_0c_Target.CheckedChanged
        UpdateMe()
    End Sub

    ''' <summary>
    ''' Clearing only sets SelectedIndex to -1; any follow-up work comes from the combo box's own
    ''' SelectedIndexChanged handler. The index given to PCI_Array matches the number in the
    ''' button's name.
    ''' </summary>
    Private Sub Button_ClearPCI6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ClearPCI6.Click
        PCI_Array(6).SelectedIndex = -1
    End Sub


    Private Sub Button_ClearPCI7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ClearPCI7.Click
        PCI_Array(7).SelectedIndex = -1
    End Sub

    Private Sub Button_ClearPCI8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ClearPCI8.Click
        PCI_Array(8).SelectedIndex = -1
    End Sub

    Private Sub Button_ClearPCI9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ClearPCI9.Click
        PCI_Array(9).SelectedIndex = -1
    End Sub

    Private Sub Button_ClearPCI5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ClearPCI5.Click
        PCI_Array(5).SelectedIndex = -1
    End Sub


    Private Sub Button_ClearPCI4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ClearPCI4.Click
        PCI_Array(4).SelectedIndex = -1
    End Sub

    Private Sub Button_ClearPCI3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ClearPCI3.Click
        PCI_Array(3).SelectedIndex = -1
    End Sub

    Private Sub Button_ClearPCI1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ClearPCI1.Click
        PCI_Array(1).SelectedIndex = -1
    End Sub


    Private Sub Button_ClearPCI2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ClearPCI2.Click
        PCI_Array(2).SelectedIndex = -1
    End Sub

    Private Sub NumericUpDown_PrimarySlot_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_PrimarySlot.ValueChanged
        UpdateMe()
    End Sub

    Private Sub NumericUpDown_PartnerSlot_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_PartnerSlot.ValueChanged
        UpdateMe()
    End Sub

    Private Sub ComboBox_FAS2000_Disk_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_FAS2000_Disk.SelectedIndexChanged
        UpdateMe()
    End Sub

    ''' <summary>
    ''' Validates the trimmed text on every keystroke. A pass clears this box's ErrorProvider2
    ''' message and refreshes the save button. A failure only sets the message and leaves the button
    ''' as it was. For example, typing "12" passes, "1a" fails with the numeric message, and "77"
    ''' fails with the generic one.
    ''' </summary>
    Private Sub TextBox_PrimarySerial_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_PrimarySerial.TextChanged
        ' errmsg has no declared type, so it is an Object. Passing it ByRef to the String
        ' parameter makes VB copy the message back into it after the call.
        Dim errmsg
        errmsg = ""

        If validateSerialNumber(TextBox_PrimarySerial.Text.Trim, errmsg) Then
            ErrorProvider2.SetError(TextBox_PrimarySerial, "")
            UpdateMe()
        Else
            ErrorProvider2.SetError(TextBox_PrimarySerial, errmsg)
        End If
    End Sub

    ''' <summary>
    ''' Follows the same flow as the primary box, but writes to the partner box's ErrorProvider2
    ''' message.
    ''' </summary>
    Private Sub TextBox_PartnerSerial_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_PartnerSerial.TextChanged
        Dim errmsg
        errmsg = ""

        If validateSerialNumber(TextBox_PartnerSerial.Text.Trim, errmsg) Then
            ErrorProvider2.SetError(TextBox_PartnerSerial, "")
            UpdateMe()
        Else
            ErrorProvider2.SetError(TextBox_PartnerSerial, errmsg)
        End If
    End Sub

    ''' <summary>
    ''' Returns True for an empty string, or for digit-only text with at least two different digits,
    ''' unless both stored serial numbers are set and equal. Traces: "12a" fails the ^\d+$ match;
    ''' "5555" fails because no later digit differs from the first; "5565" finds a difference at
    ''' index 2 and goes on to the uniqueness test. errmsg is only written on failure, so callers
    ''' set it first.
    ''' </summary>
    Private Function validateSerialNumber(ByVal serialNumber As String, ByRef errmsg As String) As Boolean
        Dim re As New System.Text.RegularExpressions.Regex("^\d+$")
        If (serialNumber.Length > 0) Then
            If (Not re.IsMatch(serialNumber)) Then
                errmsg = "Invalid Serial Number. Serial Number should be numerical."
                Return False
            Else
                ' A one-digit serial has no later character, so the loop body never runs,
                ' found_diff stays False and the serial is rejected; for example, "7" fails.
                Dim first_char = serialNumber.Substring(0, 1)
                Dim i As Integer
                Dim found_diff As Boolean = False

                For i = 1 To serialNumber.Length - 1
                    If serialNumber.Substring(i, 1) <> first_char Then
                        found_diff = True
                        Exit For
                    End If
                Next

                If Not found_diff Then
                    errmsg = "Invalid Serial Number"
                    Return False
                End If
            End If
        Else
            'do not need to validate empty string
        End If
        ' The uniqueness test reads the PrimaryFiler_SerialNumber and PartnerFiler_SerialNumber
        ' properties, not the serialNumber argument, and compares whatever they hold at the time
        ' of the call. An empty value on either side skips the test.
        If PrimaryFiler_SerialNumber.Length > 0 And PartnerFiler_SerialNumber.Length > 0 Then
            If PrimaryFiler_SerialNumber = PartnerFiler_SerialNumber Then
                errmsg = "Serial number must be unique"
                Return False
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' Both cabinet radio buttons share this handler. The GaldaLor choice shows numeric cabinet
    ''' spinners for the two controllers and for switch pairs 1/3 and 2/4. The other choice shows
    ''' free-text boxes instead. The result depends only on the Checked states, so the double call
    ''' caused by switching between the two buttons gives the same outcome.
    ''' </summary>
    Private Sub RadioButton_Cabinet_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton_OtherCabinet.CheckedChanged, RadioButton_GaldaLorCabinet.CheckedChanged
        TextBox_PartnerCabinet.Visible = RadioButton_OtherCabinet.Checked
        TextBox_PrimaryCabinet.Visible = RadioButton_OtherCabinet.Checked

        NumericUpDown_PartnerCabinet.Visible = RadioButton_GaldaLorCabinet.Checked
        NumericUpDown_PrimaryCabinet.Visible = RadioButton_GaldaLorCabinet.Checked

        NumericUpDown_FMCSwitch13_Cabinet.Visible = RadioButton_GaldaLorCabinet.Checked
        NumericUpDown_FMCSwitch24_Cabinet.Visible = RadioButton_GaldaLorCabinet.Checked

        TextBox_FMCSwitch13_Cabinet.Visible = RadioButton_OtherCabinet.Checked
        TextBox_FMCSwitch24_Cabinet.Visible = RadioButton_OtherCabinet.Checked
        ' Slot ranges are 0..41 for the numeric cabinet and 1..64 otherwise. The bounds are set in
        ' an order that never puts Minimum above Maximum partway through. NumericUpDown pulls the
        ' current Value into the new range, so slot 50 becomes 41 and slot 0 becomes 1, and that
        ' change raises ValueChanged and therefore UpdateMe.
        If RadioButton_GaldaLorCabinet.Checked Then
            NumericUpDown_PrimarySlot.Maximum = 41
            NumericUpDown_PartnerSlot.Maximum = 41
            NumericUpDown_PrimarySlot.Minimum = 0
            NumericUpDown_PartnerSlot.Minimum = 0
        Else
            NumericUpDown_PrimarySlot.Minimum = 1
            NumericUpDown_PartnerSlot.Minimum = 1
            NumericUpDown_PrimarySlot.Maximum = 64
            NumericUpDown_PartnerSlot.Maximum = 64
        End If
        UpdateMe()
    End Sub

    ''' <summary>
    ''' Turns the fabric cluster option on or off and keeps the dependent controls consistent.
    ''' Turning it on needs a software version and a cluster with no shelf stacks mapped to
    ''' initiator ports. The switch dialog then picks the vendor, model and port count, and an FCVI
    ''' card goes into a model-dependent slot. Any path that ends without a switch model reaches the
    ''' final Else branch, which unchecks the box and restores the plain layout.
    ''' </summary>
    Private Sub CheckBox_FabricMC_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox_FabricMC.CheckedChanged


        If CheckBox_FabricMC.Checked = False Then
            If Label_FMCSwitchType.Visible = True Then
                Label_FMCSwitchType.Visible = False
                Label_FMCSwitchLabel.Visible = False
            End If
        End If
        ' Setting Checked to False inside its own handler raises CheckedChanged again. The nested
        ' run takes the unchecked path and resets the dependent controls before this run shows the
        ' message and exits.
        If ONTAP_Version.Trim.Length = 0 And CheckBox_FabricMC.Checked = True Then
            CheckBox_FabricMC.Checked = False
            MsgBox("Please select Ontap Version first!")
            ComboBox_OntapVersion.Focus()
            Exit Sub
        End If
        ' platformRow supplies ControllerCountPerChassis and ChassisCount below, and is fetched on
        ' every call whether the box is checked or not.
        Dim platformRow As GaldaLor.Synergy.Data.DM.PlatformModelRow = SynergyDataManager.getInstance.getGaldaLorPlatform(Model)

        If CheckBox_FabricMC.Checked Then
            If CurrentRecordID >= 0 Then
                Dim srow As FilerDataSet.StorageSystemRow = FilerDS.StorageSystem.FindByClusterID(CurrentRecordID)
                ' A shelf stack counts as mapped when InAFilerPortID or InBFilerPortID is anything
                ' other than -1. The first mapped stack cancels the change, and unchecking the box
                ' re-enters this handler as described above.
                For Each nextrow As FilerDataSet.ShelfStackRow In srow.GetShelfStackRows
                    If nextrow.InAFilerPortID <> -1 Or nextrow.InBFilerPortID <> -1 Then
                        MsgBox("There's disk stacks mapped to the filer's initiator ports. You need to unmap it first before you can change the cluster to Fabric MetroCluster.")
                        CheckBox_FabricMC.Checked = False
                        Exit Sub
                    End If
                Next
            End If
            ' The stretch option is hidden while fabric is on. On unchecking it is shown again
            ' only for platforms with more than one controller per chassis; otherwise its
            ' visibility stays as it was.
            CheckBox_StrechMC.Visible = False

        Else
            If platformRow.ControllerCountPerChassis > 1 Then
                CheckBox_StrechMC.Visible = True
            End If
        End If

        ' The dialog object is built and given the version on every call. It is shown only when
        ' the box is checked outside of populating, so loading a record never opens it.
        Dim fMCSwitch As New frmFabricMCSwitch()
        fMCSwitch.setOntapVersionNubmer(ONTAP_Version)
        If CheckBox_FabricMC.Checked And Not populating Then

            fMCSwitch.ShowDialog()
            ' buttonOK tells whether the dialog was confirmed. Its NumericUpDown1 value becomes
            ' the port count that makeFMCSwitches later uses for each switch.
            If fMCSwitch.buttonOK Then
                mySwitchPortCount = fMCSwitch.NumericUpDown1.Value
                mySwitchModel = fMCSwitch.SwitchModel
                mySwitchVendor = fMCSwitch.SwitchVendorName
                Label_FMCSwitchType.Text = mySwitchVendor & " " & mySwitchModel & " (" & mySwitchPortCount & ")"
                ' In these Like patterns # matches one digit, so the FCVI card goes to slot 2 for
                ' "FAS30#0", slot 6 for "FAS62#0", and slot 1 for every other model. Setting
                ' SelectedItem raises that slot's SelectedIndexChanged handler, which runs
                ' CheckForSASPort and UpdateMe. For slot 1 on a model matching "FAS2240*", that
                ' handler's rule resets the choice because FCVI is not one of its two allowed
                ' items.
                If Model Like "FAS30#0" Then
                    ComboBox_PCI2.SelectedItem = "FCVI"
                ElseIf Model Like "FAS62#0" Then
                    ComboBox_PCI6.SelectedItem = "FCVI"
                Else
                    ComboBox_PCI1.SelectedItem = "FCVI"
                End If

            Else
                ' A cancelled dialog clears mySwitchModel, which sends control to the final Else
                ' branch and unchecks the box again.
                mySwitchModel = Nothing
            End If

        Else
            ' This branch runs when the box is unchecked or while populating. The stored switch
            ' model survives only when populating with the box checked, so a loaded record keeps
            ' its switch without the dialog; every other case clears it.
            If populating = False Or (populating = True And CheckBox_FabricMC.Checked = False) Then
                mySwitchModel = Nothing
            End If
        End If

        ' Fabric mode forces Clustered and SoftwareDiskOwnership to True and locks their
        ' checkboxes. The label text set here replaces the text set after the dialog, so it ends
        ' up as vendor and model without the port count. The partner's cabinet and slot controls
        ' become editable when the platform has more than one controller per chassis.
        If mySwitchModel IsNot Nothing Then
            Label_FMCSwitchType.Visible = True
            Label_FMCSwitchLabel.Visible = True
            Label_FMCSwitchType.Text = mySwitchVendor & " " & mySwitchModel
            GroupBox_switch.Visible = True
            Clustered = True
            SoftwareDiskOwnership = True
            CheckBox_Clustered.Enabled = False
            CheckBox_SoftwareDiskOwnership.Enabled = False
            If platformRow.ControllerCountPerChassis > 1 Then
                If RadioButton_GaldaLorCabinet.Checked Then
                    NumericUpDown_PartnerCabinet.Enabled = True
                Else
                    TextBox_PartnerCabinet.Enabled = True
                End If
                NumericUpDown_PartnerSlot.Enabled = True
            End If
        Else
            Label_FMCSwitchType.Visible = False
            Label_FMCSwitchLabel.Visible = False
            Label_FMCSwitchType.Text = ""
            GroupBox_switch.Visible = False
            CheckBox_Clustered.Enabled = True
            CheckBox_SoftwareDiskOwnership.Enabled = True
            ' When the box was checked, for example after a cancelled dialog, this raises
            ' CheckedChanged again and the nested run repeats the unchecked path. When the box is
            ' already unchecked, nothing is raised.
            CheckBox_FabricMC.Checked = False
            ' The partner cabinet and slot are locked again only for single-chassis platforms with
            ' more than one controller per chassis. The fabric branch above unlocks them under the
            ' looser condition of more than one controller per chassis alone.
            If platformRow.ControllerCountPerChassis > 1 And platformRow.ChassisCount = 1 Then
                If RadioButton_GaldaLorCabinet.Checked Then
                    NumericUpDown_PartnerCabinet.Enabled = False
                Else
                    TextBox_PartnerCabinet.Enabled = False
                End If
                NumericUpDown_PartnerSlot.Enabled = False
            End If
        End If
        UpdateMe()
    End Sub
    Private Sub TextBox_PrimaryCabinet_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox_PrimaryCabinet.TextChanged
        UpdateMe()
    End Sub

    Private Sub TextBox_PartnerCabinet_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox_PartnerCabinet.TextChanged
        UpdateMe()
    End Sub


    ''' <summary>
    ''' Builds and wires the four fabric cluster switches, once per cluster: if any FMCLusterSwitch
    ''' row already has this ClusterID it returns at once, so repeated calls add no duplicates.
    ''' Switches 1 and 2 are named after the primary hostname and 3 and 4 after the partner. For
    ''' example, hostnames "alpha" and "beta" give "alpha_FMCSwitch1", "alpha_FMCSwitch2",
    ''' "beta_FMCSwitch3" and "beta_FMCSwitch4". Vendor, model and port count are the values the
    ''' fabric checkbox handler stored.
    ''' </summary>
    Private Sub makeFMCSwitches(ByVal srow As FilerDataSet.StorageSystemRow)
        Dim switchrows() As FilerDataSet.FMCLusterSwitchRow = CType(FilerDS.FMCLusterSwitch.Select("clusterid=" & srow.ClusterID), FilerDataSet.FMCLusterSwitchRow())
        If switchrows.Length > 0 Then
            Exit Sub
        End If
        Dim switchId As Long
        Dim switchName As String
        Dim srcPortID As Long = -1
        Dim destPortID1 As Long = -1
        Dim srcPortID2 As Long = -1
        Dim destPortID2 As Long = -1
        Dim linkPortID As Long

        'the PCIID for fabric mc swtich A FVCI card 
        Dim pciid1 = PrimaryFiler_Hostname
        ' pciid1 and pciid2 hold the two hostnames and serve only as name prefixes. The FCVI card
        ' IDs come from pci1row and pci2row below.
        Dim pciid2 = PartnerFiler_Hostname
        ' Each query returns that filer's PCI card rows described as FCVI. Only the first row of
        ' each is used, and card links are made only when both filers have one.
        Dim pci1row() As FilerDataSet.PCICardsRow = CType(FilerDS.PCICards.Select("FilerID = " & srow.PrimaryFilerID & " AND CardDescription = 'FCVI'"), FilerDataSet.PCICardsRow())
        Dim pci2row() As FilerDataSet.PCICardsRow = CType(FilerDS.PCICards.Select("FilerID = " & srow.PartnerFilerID & " AND CardDescription = 'FCVI'"), FilerDataSet.PCICardsRow())
        Dim cardId As Long

        Dim newSwitchrow As FilerDataSet.FCSwitchRow
        Dim switchNameString = ""

        Dim i As Integer
        ' Switches are created in number order, because the cabinet, port lookups and link
        ' variables below all branch on i.
        For i = 1 To 4
            If i = 1 Or i = 2 Then
                switchNameString = CStr(pciid1 & "_FMCSwitch" & i)
            Else
                switchNameString = CStr(pciid2 & "_FMCSwitch" & i)
            End If
            'create the fabric mc swtich
            newSwitchrow = createFMCSwitch(srow.ClusterID, switchNameString, mySwitchVendor, mySwitchModel, i, mySwitchPortCount)
            ' Switches 1 and 3 take their cabinet and slot from the "13" controls, and 2 and 4
            ' from the "24" controls. The cabinet comes from the spinner or the text box according
            ' to the current cabinet choice.
            If i = 1 Or i = 3 Then
                If RadioButton_GaldaLorCabinet.Checked Then
                    newSwitchrow.Cabinet = NumericUpDown_FMCSwitch13_Cabinet.Value
                Else
                    newSwitchrow.Cabinet = TextBox_FMCSwitch13_Cabinet.Text
                End If
                newSwitchrow.CabinetSlot = NumericUpDown_FMCSwitch13_Slot.Value
            Else
                If RadioButton_GaldaLorCabinet.Checked Then
                    newSwitchrow.Cabinet = NumericUpDown_FMCSwitch24_Cabinet.Value
                Else
                    newSwitchrow.Cabinet = TextBox_FMCSwitch24_Cabinet.Text
                End If
                newSwitchrow.CabinetSlot = NumericUpDown_FMCSwitch24_Slot.Value
            End If
            Dim switchPortsRows() As FilerDataSet.FCSwitchPortRow
            switchId = newSwitchrow.SwitchID
            ' The port named "0" on each switch is the card link. It is connected only when
            ' exactly one such port exists: to the primary's FCVI card for switches 1 and 2, and
            ' to the partner's for 3 and 4.
            switchPortsRows = CType(FilerDS.FCSwitchPort.Select("Name = '" & 0 & "' AND SwitchID = " & switchId), FilerDataSet.FCSwitchPortRow())
            If switchPortsRows.Length = 1 Then
                linkPortID = switchPortsRows(0).PortID
                If pci1row.Length > 0 And pci2row.Length > 0 Then
                    If (i = 1 Or i = 2) Then
                        cardId = pci1row(0).CardID
                    Else
                        cardId = pci2row(0).CardID
                    End If
                    helper.MakeSwitchPortConnection(linkPortID, SDS_Globals.NodeType.FabricMetroFCSwitchPort, cardId)
                End If
            End If

            ' The first port named "4" is kept for each switch. Ports from switches 1 and 2 become
            ' the sources, and ports from 3 and 4 the destinations, of the inter-switch links made
            ' after the loop.
            switchPortsRows = CType(FilerDS.FCSwitchPort.Select("Name = '" & 4 & "' AND SwitchID = " & switchId), FilerDataSet.FCSwitchPortRow())
            If switchPortsRows.Length > 0 Then
                Select Case i
                    Case 1
                        srcPortID = switchPortsRows(0).PortID
                    Case 2
                        srcPortID2 = switchPortsRows(0).PortID
                    Case 3
                        destPortID1 = switchPortsRows(0).PortID
                    Case 4
                        destPortID2 = switchPortsRows(0).PortID
                End Select
            End If
        Next
        ''make the connection
        If srcPortID > -1 And destPortID1 > -1 Then
            ' Links switch 1 with 3 and switch 2 with 4, each in both directions, so the
            ' connection is recorded from either end.
            helper.MakeSwitchPortConnection(srcPortID, SDS_Globals.NodeType.DialMetroFCSwitchPort, destPortID1)
            helper.MakeSwitchPortConnection(destPortID1, SDS_Globals.NodeType.DialMetroFCSwitchPort, srcPortID)
        End If
        If srcPortID2 > -1 And destPortID2 > -1 Then
            helper.MakeSwitchPortConnection(srcPortID2, SDS_Globals.NodeType.DialMetroFCSwitchPort, destPortID2)
            helper.MakeSwitchPortConnection(destPortID2, SDS_Globals.NodeType.DialMetroFCSwitchPort, srcPortID2)
        End If

    End Sub

    ''' <summary>
    ''' Creates one switch through FCSwitchHelper.CreateFCSwitch, plus a matching FMCLusterSwitch
    ''' row that ties it to the cluster with its number. Switches 1 and 2 get LocationAB "A" and 3
    ''' and 4 get "B"; any other number leaves LocationAB unset. Returns the switch row so the
    ''' caller can set its cabinet and look up its ports.
    ''' </summary>
    Private Function createFMCSwitch(ByVal clusterID As Long, ByVal switchName As String, ByVal switchVendor As String, ByVal switchModel As String, ByVal switchNumber As Integer, ByVal numOfPorts As Integer) As FilerDataSet.FCSwitchRow
        Dim newSwitchrow As FilerDataSet.FCSwitchRow
        newSwitchrow = FCSwitchHelper.CreateFCSwitch(FilerDS, switchName, switchModel, numOfPorts, switchVendor)

        Dim newSwitchName As FilerDataSet.FMCLusterSwitchRow
        newSwitchName = FilerDS.FMCLusterSwitch.NewFMCLusterSwitchRow()
        newSwitchName.ClusterID = clusterID
        newSwitchName.SwitchID = newSwitchrow.SwitchID
        newSwitchName.SwitchNumber = switchNumber
        Select Case switchNumber
            Case 1, 2
                newSwitchName.LocationAB = "A"
            Case 3, 4
                newSwitchName.LocationAB = "B"
        End Select

        FilerDS.FMCLusterSwitch.AddFMCLusterSwitchRow(newSwitchName)

        ' AcceptChanges on both tables marks the new rows as unchanged, so they no longer count as
        ' pending additions.
        FilerDS.FCSwitch.AcceptChanges()
        FilerDS.FMCLusterSwitch.AcceptChanges()
        Return newSwitchrow
    End Function
    ''' <summary>
    ''' Choosing "Other" shows a free-text box for the version. Any listed choice hides and empties
    ''' that box, which can raise its TextChanged handler. For an existing record outside of
    ''' populating, a version starting with "7." is refused when Has64BitAggr finds a 64-bit
    ''' aggregate. ONTAP_Version then goes back to the stored ONTAPVersion, and the method returns
    ''' without touching the drives or the save button.
    ''' </summary>
    Private Sub ComboBox_OntapVersion_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox_OntapVersion.SelectedIndexChanged
        If ComboBox_OntapVersion.SelectedItem = "Other" Then
            TextBox_ONTAPVersion.Visible = True
        Else
            TextBox_ONTAPVersion.Visible = False
            TextBox_ONTAPVersion.Text = String.Empty
            If Me.populating = False AndAlso CurrentRecordID > -1 Then
                If Me.ONTAP_Version.StartsWith("7.") AndAlso Has64BitAggr(CurrentRecordID) Then
                    MsgBox("ONTAP version can not be changed to ONTAP 7 since there is 64Bit Aggregate in the cluster!", MsgBoxStyle.OkOnly, "ONTAP version is not valid")
                    Me.ONTAP_Version = FilerDS.StorageSystem.FindByClusterID(CurrentRecordID).ONTAPVersion
                    Exit Sub
                Else
                    ' SetEmbeddedDrive(-1) reloads the disk lists for the new version and resets
                    ' the drive count to the platform maximum. The "Other" branch skips this, and
                    ' the text box does it on Leave instead.
                    SetEmbeddedDrive(-1)
                End If
            Else
                SetEmbeddedDrive(-1)
            End If

        End If
        UpdateMe()
    End Sub
    ''' <summary>
    ''' Running on Leave rather than on every keystroke reloads the disk lists once per edit of the
    ''' free-text version.
    ''' </summary>
    Private Sub TextBox_ONTAPVersion_Leave(sender As Object, e As System.EventArgs) Handles TextBox_ONTAPVersion.Leave
        SetEmbeddedDrive(-1)
    End Sub
    ''' <summary>
    ''' Applies the same rule as the combo box, reading ONTAP_Version on every keystroke. A refused
    ''' value is replaced by the stored ONTAPVersion, and UpdateMe is skipped for that keystroke.
    ''' </summary>
    Private Sub TextBox_ONTAPVersion_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox_ONTAPVersion.TextChanged
        If Me.populating = False AndAlso CurrentRecordID > -1 Then
            If Me.ONTAP_Version.StartsWith("7.") AndAlso Has64BitAggr(CurrentRecordID) Then
                MsgBox("ONTAP version can not be changed to ONTAP 7 since there is 64Bit Aggregate in the cluster!", MsgBoxStyle.OkOnly, "ONTAP version is not valid")
                Me.ONTAP_Version = FilerDS.StorageSystem.FindByClusterID(CurrentRecordID).ONTAPVersion
                Exit Sub
            End If
        End If
        UpdateMe()
    End Sub

    ''' <summary>
    ''' Shows and fills the embedded disk controls for the current Model and ONTAP_Version, and
    ''' returns without changing anything while either is empty. A drivecount of -1 means "use the
    ''' platform maximum": with MaxEmbeddedDriveCount 24, -1 gives 24 and 12 gives 12. If
    ''' MaxEmbeddedDriveCount is null or zero, the three disk controls are hidden.
    ''' </summary>
    Private Sub SetEmbeddedDrive(ByVal drivecount As Integer)

        If Model = "" Then Exit Sub
        If ONTAP_Version = "" Then Exit Sub

        Dim isEmbeddedDriveAssigned As Boolean = False

        Dim platformRow As GaldaLor.Synergy.Data.DM.PlatformModelRow = SynergyDataManager.getInstance.getGaldaLorPlatform(Model)


        If Not platformRow.IsMaxEmbeddedDriveCountNull AndAlso platformRow.MaxEmbeddedDriveCount > 0 Then
            Try
                ' The flag is set before anything can throw, so the controls are shown even if a
                ' later step in the Try fails.
                isEmbeddedDriveAssigned = True

                ' Maximum is set before Value because NumericUpDown throws
                ' ArgumentOutOfRangeException for a Value outside its range. A drivecount above
                ' the maximum still throws, and the Catch swallows it, leaving the rest of the Try
                ' undone.
                NumericUpDown_FAS2000_Disk.Maximum = platformRow.MaxEmbeddedDriveCount
                NumericUpDown_FAS2000_Disk.Value = IIf(drivecount > -1, drivecount, platformRow.MaxEmbeddedDriveCount)
                fas2000DiskDV = SynergyDataManager.getInstance.getDiskDriveDataView(Model, ONTAP_Version, True, False, True, True)

                fas200DiskDV = SynergyDataManager.getInstance.getDiskDriveDataView(Model, ONTAP_Version, False, True, False, True)
                ' Like "FAS2[0-9]0" matches exactly "FAS2", one digit and "0". Such models get the
                ' view fetched with the second flag set, and all other models get the first.
                ' DisplayMember shows the SDS_DriveName column in either case.
                If Model Like "FAS2[0-9]0" Then
                    ComboBox_FAS2000_Disk.DataSource = fas200DiskDV
                Else
                    ComboBox_FAS2000_Disk.DataSource = fas2000DiskDV
                End If
                ComboBox_FAS2000_Disk.DisplayMember = "SDS_DriveName"

            Catch ex As Exception

            End Try
        End If

        ' Visibility follows the flag even when the Try stopped partway, and the save button is
        ' refreshed on every path that gets past the empty-input guards.
        ComboBox_FAS2000_Disk.Visible = isEmbeddedDriveAssigned
        NumericUpDown_FAS2000_Disk.Visible = isEmbeddedDriveAssigned
        Label_FAS2000_Disk.Visible = isEmbeddedDriveAssigned

        UpdateMe()
    End Sub
End Class
