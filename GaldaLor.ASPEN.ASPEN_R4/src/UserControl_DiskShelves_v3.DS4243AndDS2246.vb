Imports CalreRix
Imports MyPortfolio.Model

Partial Public Class UserControl_DiskShelves_v3
    Inherits SDSBaseUserControl
    'Disk Shelf Configuration Form, for V6.x: GaldaLor Storage Design Studio

#Region "DS4243 Shelf Variables"
#End Region

#Region "DS2246 Shelf Variables"
#End Region
#Region "DS4243 Shelves : Rack And Stack Routines"
    ''' <summary>
    ''' Fills the ten DS4243 slot spinners from the top of each row's cabinet downward in 4-unit
    ''' steps, stepping past the primary controller and, when the system is clustered, the partner
    ''' controller; cabinet spinners change only after a rollover.
    ''' </summary>
    Private Sub Button_DS4243_CabinetTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DS4243_CabinetTop.Click
        'This Sub auto-places all 10 shelves in a rack from top to bottom
        'This Sub is always pushing to assign Cabinet 1...
        'This routine needs to be sensitive to collisions with both the FMC 14 rack and the FMC 14S rack
        If Me.ComboBox_Controllers.SelectedIndex = -1 Then Exit Sub

        ' The controller combo's SelectedValue is the cluster ID, which gives the storage system
        ' row, and its primary and partner filer rows give the controllers' cabinets and slots.
        Dim drClusters As FilerDataSet.StorageSystemRow = FilerDS.StorageSystem.FindByClusterID(Me.ComboBox_Controllers.SelectedValue)
        Dim FMCOwnerCab As Integer = CInt(FilerDS.Filer.FindByFilerID(drClusters.PrimaryFilerID).Cabinet)
        Dim FMCOwnerSlot As Integer = CInt(FilerDS.Filer.FindByFilerID(drClusters.PrimaryFilerID).CabinetSlot)

        ' -1 stays in these only for a non-clustered system, and the partner is then never
        ' checked.
        Dim FMCPartnerCab As Integer = -1
        Dim FMCPartnerSlot As Integer = -1
        If (drClusters.Clustered = True) Then
            FMCPartnerCab = CInt(FilerDS.Filer.FindByFilerID(drClusters.PartnerFilerID).Cabinet)
            FMCPartnerSlot = CInt(FilerDS.Filer.FindByFilerID(drClusters.PartnerFilerID).CabinetSlot)
        End If

        Dim CabinetRollover As Boolean = False
        ' Top slot for the first shelf: 38 by default, or 39 when the cabinet start offset setting
        ' is 1.
        Dim cabinetSlotNumber As Long = 38
        Dim ControllerHeight As Long = 3
        ' The rack height of the controller model, passed to every collision test so that each
        ' shelf is checked against the controller's full span.
        ControllerHeight = helper.GetControllerRackUnits(Model)

        If (SDS_Globals.ASPEN_Settings("OptionCabinetStartOffset") = 1) Then
            cabinetSlotNumber = 39
        End If

        For index As Long = 1 To 10

            ' check if the last item is placed at cabinet 1, then do not increment
            If (CabinetRollover) Then
                CabinetNumbers_DS4243(index).Value = CabinetNumbers_DS4243(1).Value + 1
            End If

            Do
                ' Partner controller first: the slot moves down one unit at a time until a 4-unit
                ' shelf at this cabinet and slot no longer collides with it.
                If (drClusters.Clustered = True) Then
                    While True
                        ' CabinetCollision gets the shelf's cabinet, slot and height of 4, then the
                        ' controller's cabinet, slot and height, and returns True when they collide.
                        If (True = ASPEN_Util.CabinetCollision(CabinetNumbers_DS4243(index).Value, cabinetSlotNumber, 4, FMCPartnerCab, FMCPartnerSlot, ControllerHeight)) Then
                            cabinetSlotNumber = cabinetSlotNumber - 1
                        ElseIf (True = ASPEN_Util.CabinetCollision(CabinetNumbers_DS4243(index).Value, cabinetSlotNumber, 4, FMCPartnerCab, FMCPartnerSlot, ControllerHeight)) Then
                            cabinetSlotNumber = cabinetSlotNumber - 1
                        Else
                            Exit While
                        End If
                    End While
                End If

                ' Then the primary controller is cleared in the same way; both are tested again until
                ' the slot collides with neither.
                While True
                    If (True = ASPEN_Util.CabinetCollision(CabinetNumbers_DS4243(index).Value, cabinetSlotNumber, 4, FMCOwnerCab, FMCOwnerSlot, ControllerHeight)) Then
                        cabinetSlotNumber = cabinetSlotNumber - 1
                    ElseIf (True = ASPEN_Util.CabinetCollision(CabinetNumbers_DS4243(index).Value, cabinetSlotNumber, 4, FMCOwnerCab, FMCOwnerSlot, ControllerHeight)) Then
                        Exit While
                    Else
                        Exit While
                    End If
                End While
            Loop While drClusters.Clustered AndAlso ASPEN_Util.CabinetCollision(CabinetNumbers_DS4243(index).Value, cabinetSlotNumber, 4, FMCPartnerCab, FMCPartnerSlot, ControllerHeight)

            ' Writing the spinner raises its ValueChanged handler, which reruns the collision
            ' check and updateMe for each shelf placed.
            CabinetSlots_DS4243(index).Value = cabinetSlotNumber
            ' With no collisions and start 38, shelves land at 38, 34, 30, 26, 22, 18, 14, 10, 6
            ' and 2, so a rollover happens only when collisions have pushed the run downward.
            cabinetSlotNumber = cabinetSlotNumber - 4
            If cabinetSlotNumber < 0 Then
                ' The reset is always to 38, even when the offset setting made the first cabinet
                ' start at 39.
                cabinetSlotNumber = 38 ' assign it to 38 for overflow case
                CabinetRollover = True
            End If

        Next

    End Sub


    ''' <summary>
    ''' Fills the ten DS4243 slot spinners from the bottom upward in 4-unit steps, stepping past the
    ''' primary controller and then the partner controller, and moves later shelves into the next
    ''' cabinet once the slots run past the top.
    ''' </summary>
    Private Sub Button_DS4243_CabinetBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DS4243_CabinetBottom.Click
        'This Sub auto-places all 10 shelves in a rack from bottom to top
        'This Sub is always pushing to assign Cabinet 1...
        'This routine needs to be sensitive to collisions with both the FMC 14 rack and the FMC 14S rack
        If Me.ComboBox_Controllers.SelectedIndex = -1 Then Exit Sub

        Dim drClusters As FilerDataSet.StorageSystemRow = FilerDS.StorageSystem.FindByClusterID(Me.ComboBox_Controllers.SelectedValue)
        Dim FMCOwnerCab As Integer = CInt(FilerDS.Filer.FindByFilerID(drClusters.PrimaryFilerID).Cabinet)
        Dim FMCOwnerSlot As Integer = CInt(FilerDS.Filer.FindByFilerID(drClusters.PrimaryFilerID).CabinetSlot)

        Dim FMCPartnerCab As Integer = -1
        Dim FMCPartnerSlot As Integer = -1
        If (drClusters.Clustered = True) Then
            FMCPartnerCab = CInt(FilerDS.Filer.FindByFilerID(drClusters.PartnerFilerID).Cabinet)
            FMCPartnerSlot = CInt(FilerDS.Filer.FindByFilerID(drClusters.PartnerFilerID).CabinetSlot)
        End If

        Dim CabinetRollover As Boolean = False
        ' First slot is 0, or 1 when the cabinet start offset setting is 1.
        Dim cabinetSlotNumber As Long = 0
        Dim ControllerHeight As Long = 3
        ControllerHeight = helper.GetControllerRackUnits(Model)

        If (SDS_Globals.ASPEN_Settings("OptionCabinetStartOffset") = 1) Then
            cabinetSlotNumber = 1
        End If

        For index As Long = 1 To 10
            ' check if the last item is placed at cabinet 1, then do not increment
            If (CabinetRollover) Then
                CabinetNumbers_DS4243(index).Value = CabinetNumbers_DS4243(1).Value + 1
            End If

            Do
                ' Primary controller first, the reverse of the top-down order: on a collision the slot
                ' moves up one unit until a 4-unit shelf no longer collides.
                If (True = ASPEN_Util.CabinetCollision(CabinetNumbers_DS4243(index).Value, cabinetSlotNumber, 4, FMCOwnerCab, FMCOwnerSlot, ControllerHeight)) Then
                    While True
                        cabinetSlotNumber = cabinetSlotNumber + 1
                        If False = ASPEN_Util.CabinetCollision(CabinetNumbers_DS4243(index).Value, cabinetSlotNumber, 4, FMCOwnerCab, FMCOwnerSlot, ControllerHeight) Then
                            Exit While
                        End If
                    End While
                End If

                ' The partner check runs only for a clustered system and starts from the slot already
                ' moved past the primary controller; both are tested again until the slot collides
                ' with neither.
                If (drClusters.Clustered = True) Then
                    If (True = ASPEN_Util.CabinetCollision(CabinetNumbers_DS4243(index).Value, cabinetSlotNumber, 4, FMCPartnerCab, FMCPartnerSlot, ControllerHeight)) Then
                        While True
                            cabinetSlotNumber = cabinetSlotNumber + 1
                            If False = ASPEN_Util.CabinetCollision(CabinetNumbers_DS4243(index).Value, cabinetSlotNumber, 4, FMCPartnerCab, FMCPartnerSlot, ControllerHeight) Then
                                Exit While
                            End If
                        End While
                    End If
                End If
            Loop While drClusters.Clustered AndAlso ASPEN_Util.CabinetCollision(CabinetNumbers_DS4243(index).Value, cabinetSlotNumber, 4, FMCOwnerCab, FMCOwnerSlot, ControllerHeight)

            CabinetSlots_DS4243(index).Value = cabinetSlotNumber
            ' With no collisions and start 0, shelves land at 0, 4, 8, ... 36, and the next value
            ' of 40 is already past the limit.
            cabinetSlotNumber = cabinetSlotNumber + 4

            'this is checking if the slot is overflown or not, depending on the offseting of slot.
            If cabinetSlotNumber > IIf(SDS_Globals.ASPEN_Settings("OptionCabinetStartOffset") = 1, 39, 38) Then
                ' The reset is always to 0, even when the offset setting made the first cabinet
                ' start at slot 1.
                cabinetSlotNumber = 0
                CabinetRollover = True
            End If
        Next

    End Sub


    ''' <summary>
    ''' Lowers the group cabinet number by one, down to a minimum of 1, puts it into every DS4243
    ''' cabinet spinner, and keeps the two buttons' enabled states matching the 1 to 10 range.
    ''' </summary>
    Private Sub Button_DS4243_Decrement_Cab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DS4243_Decrement_Cab.Click
        'This button click simply is to decrement all non-GaldaLor Cabinet numbers by 1
        'The goal of this button click is to make adding a bunch of non-GaldaLor Cabinets easier
        If GroupCabinetNumber_DS4243 > 1 Then  'Avoid trying to make the cabinet number go < 1
            GroupCabinetNumber_DS4243 = GroupCabinetNumber_DS4243 - 1
        End If

        ' Each spinner whose value actually changes raises its ValueChanged handler, so the
        ' collision check and updateMe run once for every changed row.
        For cabs As Long = 1 To 10
            CabinetNumbers_DS4243(cabs).Value = GroupCabinetNumber_DS4243
        Next
        If GroupCabinetNumber_DS4243 = 1 Then
            Button_DS4243_Decrement_Cab.Enabled = False
        End If
        If GroupCabinetNumber_DS4243 < 10 Then
            Button_DS4243_Increment_Cab.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' Raises the group cabinet number by one, up to a maximum of 10, writes it to all ten DS4243
    ''' cabinet spinners, and disables the increment button at 10.
    ''' </summary>
    Private Sub Button_DS4243_Increment_Cab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DS4243_Increment_Cab.Click
        'This button click simply is to increment all non-GaldaLor Cabinet numbers by 1
        'The goal of this button click is to make adding a bunch of non-GaldaLor Cabinets easier
        If GroupCabinetNumber_DS4243 < 10 Then  'Avoid trying to make the cabinet number go > 10
            GroupCabinetNumber_DS4243 = GroupCabinetNumber_DS4243 + 1
        End If

        For cabs As Long = 1 To 10
            CabinetNumbers_DS4243(cabs).Value = GroupCabinetNumber_DS4243
        Next
        If GroupCabinetNumber_DS4243 = 10 Then
            Button_DS4243_Increment_Cab.Enabled = False
        End If
        If GroupCabinetNumber_DS4243 > 1 Then
            Button_DS4243_Decrement_Cab.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' Sets the tab flags from the text of the selected tab, so renaming a tab in the designer
    ''' changes which flag gets set.
    ''' </summary>
    Private Sub TabControlAdv1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlAdv1.SelectedIndexChanged
        'This code tests which tab is showing. Sets Is4243 to True if showing the 4243 tab or False if showing the 2246 tab
        IsDS4243 = False
        IsDS2246 = False
        IsDS4486 = False
        IsDS4246 = False


        If TabControlAdv1.SelectedTab.Text = "DS4243" Then
            IsDS4243 = True

        ElseIf TabControlAdv1.SelectedTab.Text = "DS2246" Then
            IsDS2246 = True
        ElseIf TabControlAdv1.SelectedTab.Text = "DS4486" Then
            IsDS4486 = True
        ElseIf TabControlAdv1.SelectedTab.Text = "DS4246" Then
            IsDS4246 = True
        End If

    End Sub

    ''' <summary>
    ''' Every DS4243 disk type combo shares this handler; the collision check runs on every change,
    ''' but updateMe runs only when a disk type is selected.
    ''' </summary>
    Private Sub ComboBox_DS4243_DiskType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        ComboBox_DS4243_DiskType_1.SelectedIndexChanged, _
        ComboBox_DS4243_DiskType_2.SelectedIndexChanged, _
        ComboBox_DS4243_DiskType_3.SelectedIndexChanged, _
        ComboBox_DS4243_DiskType_4.SelectedIndexChanged, _
        ComboBox_DS4243_DiskType_5.SelectedIndexChanged, _
        ComboBox_DS4243_DiskType_6.SelectedIndexChanged, _
        ComboBox_DS4243_DiskType_7.SelectedIndexChanged, _
        ComboBox_DS4243_DiskType_8.SelectedIndexChanged, _
        ComboBox_DS4243_DiskType_9.SelectedIndexChanged, _
        ComboBox_DS4243_DiskType_10.SelectedIndexChanged
        ' DO A COLLISION DETECTION A,B CHECK FMC AND REAL TIME DISPLAY.....

        ' Do both collision check at A and B side
        SlotCollisionCheck_DS4243()

        ' Clearing a combo to index -1 does not reach updateMe here, which is why the clear-shelf
        ' handler calls updateMe itself.
        If CType(sender, System.Windows.Forms.ComboBox).SelectedItem IsNot Nothing Then
            updateMe()
        End If
    End Sub

    'V7 GaldaLor Disk Shelves Code: NumericUpDown CONTROLS
    Private Sub NumericUpDown_DS4243_Cabinet_1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        NumericUpDown_DS4243_Cabinet_1.ValueChanged, _
        NumericUpDown_DS4243_Cabinet_2.ValueChanged, _
        NumericUpDown_DS4243_Cabinet_3.ValueChanged, _
        NumericUpDown_DS4243_Cabinet_4.ValueChanged, _
        NumericUpDown_DS4243_Cabinet_5.ValueChanged, _
        NumericUpDown_DS4243_Cabinet_6.ValueChanged, _
        NumericUpDown_DS4243_Cabinet_7.ValueChanged, _
        NumericUpDown_DS4243_Cabinet_8.ValueChanged, _
        NumericUpDown_DS4243_Cabinet_9.ValueChanged, _
        NumericUpDown_DS4243_Cabinet_10.ValueChanged

        ' When ever cabinet is changed update the collision check, and new design check
        SlotCollisionCheck_DS4243()
        updateMe()
    End Sub

    ''' <summary>
    ''' Shared by the ten DS4243 slot spinners; the auto-placement routines trigger it once for
    ''' every slot they write.
    ''' </summary>
    Private Sub NumericUpDown_DS4243_Slot_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        NumericUpDown_DS4243_Slot_1.ValueChanged, _
        NumericUpDown_DS4243_Slot_2.ValueChanged, _
        NumericUpDown_DS4243_Slot_3.ValueChanged, _
        NumericUpDown_DS4243_Slot_4.ValueChanged, _
        NumericUpDown_DS4243_Slot_5.ValueChanged, _
        NumericUpDown_DS4243_Slot_6.ValueChanged, _
        NumericUpDown_DS4243_Slot_7.ValueChanged, _
        NumericUpDown_DS4243_Slot_8.ValueChanged, _
        NumericUpDown_DS4243_Slot_9.ValueChanged, _
        NumericUpDown_DS4243_Slot_10.ValueChanged

        ' When ever Slot is changed update the collision check, and new design check
        SlotCollisionCheck_DS4243()
        updateMe()
    End Sub

    ''' <summary>
    ''' Shared by the ten clear buttons; the button's name tells which shelf row's disk type to
    ''' clear.
    ''' </summary>
    Private Sub Button_DS4243_ClearShelf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        Button_DS4243_ClearShelf1.Click, _
        Button_DS4243_ClearShelf2.Click, _
        Button_DS4243_ClearShelf3.Click, _
        Button_DS4243_ClearShelf4.Click, _
        Button_DS4243_ClearShelf5.Click, _
        Button_DS4243_ClearShelf6.Click, _
        Button_DS4243_ClearShelf7.Click, _
        Button_DS4243_ClearShelf8.Click, _
        Button_DS4243_ClearShelf9.Click, _
        Button_DS4243_ClearShelf10.Click

        Dim ClearShelfButtonConst As String = "Button_DS4243_ClearShelf"
        ' The shelf number is whatever is left of the name after the prefix is removed, for
        ' example "Button_DS4243_ClearShelf7" gives "7" and so "ComboBox_DS4243_DiskType_7".
        Dim AndShelfNumber As String = CType(sender, Button).Name.Replace(ClearShelfButtonConst, "")
        Dim DiskTypeControlString As String = "ComboBox_DS4243_DiskType_" + AndShelfNumber
        Dim TempDiskTypeComboBox As ComboBox

        ' The name lookup is made only in GroupBox_DS4243's own Controls collection, so the combo
        ' must be a direct child of that group box and carry exactly that name.
        TempDiskTypeComboBox = CType(GroupBox_DS4243.Controls.Item(DiskTypeControlString), ComboBox)
        TempDiskTypeComboBox.SelectedIndex = -1 ' clear the disk type selection

        updateMe()

    End Sub

    ''' <summary>
    ''' Cabinet text boxes for third-party cabinets; every keystroke runs updateMe.
    ''' </summary>
    Private Sub TextBox_DS4243_cabinet1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    TextBox_DS4243_cabinet1.TextChanged, _
    TextBox_DS4243_cabinet2.TextChanged, _
    TextBox_DS4243_cabinet3.TextChanged, _
    TextBox_DS4243_cabinet4.TextChanged, _
    TextBox_DS4243_cabinet5.TextChanged, _
    TextBox_DS4243_cabinet6.TextChanged, _
    TextBox_DS4243_cabinet7.TextChanged, _
    TextBox_DS4243_cabinet8.TextChanged, _
    TextBox_DS4243_cabinet9.TextChanged, _
    TextBox_DS4243_cabinet10.TextChanged
        updateMe()
    End Sub

    'V7 GaldaLor Disk Shelves Code: Button CONTROLS
    Private Sub Button_DS4243_ClearDiskTypes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DS4243_ClearDiskTypes.Click
        clearDiskTypes_DS4243()
    End Sub


    ''' <summary>
    ''' Resets every DS4243 row to its starting state: no disk type, 24 disks, cabinet 1, the
    ''' start-offset slot, shelf ID label "0" and third-party cabinet "1".
    ''' </summary>
    Private Sub clearDiskTypes_DS4243()
        'Loop that iterates through each DiskType parent combobox (DiskTypes_DS4243 defined as array of combo box) and sets it to Nothing so the 'blank' appears
        For stackIndex As Integer = 1 To 10
            'removes the selection in the form (frmMain_v6.0.4)
            DiskTypes_DS4243(stackIndex).SelectedIndex = -1
            ' Each of these assignments can raise the matching control's change handler, so a
            ' reset can run the collision check and updateMe many times.
            DiskCounts_DS4243(stackIndex).Value = 24
            CabinetNumbers_DS4243(stackIndex).Value = 1
            CabinetSlots_DS4243(stackIndex).Value = startOffSet
            lblShelfId_DS4243(stackIndex).Text = "0"
            ThirdPartyCabinetNumbers_DS4243(stackIndex).Text = "1"

        Next stackIndex

        ' We need to clear the Shelf ID field when the Clear button is clicked
        AssignShelfIds()
    End Sub

    ''' <summary>
    ''' Validates the form, then either adds a new DS4243 stack with one DiskShelf row per row that
    ''' has a disk type, or replaces all shelves of the stack being edited, and then resets the form
    ''' and commits the tables.
    ''' </summary>
    Private Sub Button_DS4243_AddStack_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_DS4243_AddStack.Click


        Try
            ' Nothing is written when no controller is chosen or shelf 1 has no disk type; the
            ' ErrorProvider marks the control that needs input.
            If Me.ComboBox_Controllers.SelectedItem Is Nothing Then
                ErrorProvider1.SetError(Me.ComboBox_Controllers, "Choose a filer.")
                Exit Sub
            End If

            Dim clusterID As Integer = Me.ComboBox_Controllers.SelectedValue

            Dim drStorage As FilerDataSet.StorageSystemRow = FilerDS.StorageSystem.FindByClusterID(clusterID)
            Dim dsDSNew As FilerDataSet.DiskShelfRow

            If Me.ComboBox_DS4243_DiskType_1.SelectedItem Is Nothing Then
                ErrorProvider1.SetError(Me.ComboBox_DS4243_DiskType_1, "Shelf ID 1 MUST be defined.  Please choose a disk type for Shelf ID 1.")
                Exit Sub
            End If

            Dim maxStackCount As Integer = 10
            'Defining default shelf type for 4243 and for <RC7 files were created for IOM 3 network for this type of storage
            Dim shelfPortType = "IOM3"
            Dim stackLocation As String = "A"

            Dim m_DS4243AddedWithSATADriveType As Boolean = False
            Dim m_DS4243AddedWithSASDriveType As Boolean = False
            Dim m_DS4243AddedWithSSDDriveType As Boolean = False

            Dim dsShelfStack As FilerDataSet.ShelfStackRow


            Dim DS4243_Stack_Type As String = "DS4243"
            Dim index As Integer

            Dim disktype As String


            ' Add mode: the SSD and shelf-count checks run before the stack row is created, so a
            ' rejected add leaves no empty stack row in the table.
            If updateMode = 1 Then

                ' This ADD Mode will only add a new stack with the given info.
                ' Need to consider if the controller has already 10 Stack, don't add anymore  stack
                'IF the cannot be added we will get a get a message box and stop adding new shelf stack


                'add shelf stack
                If CheckSSDDriveExistsAndValidateIt(updateMode) = False Then
                    Exit Sub
                End If

                If CheckMaxShelfCount(updateMode, "DS4243", drStorage) = False Then
                    Return
                End If

                ' The new stack takes the next stack number the helper gives for the cluster and
                ' is added to the table before any shelf row refers to it.
                dsShelfStack = FilerDS.ShelfStack.NewShelfStackRow()
                dsShelfStack.StackType = DS4243_Stack_Type
                dsShelfStack.ClusterID = clusterID
                dsShelfStack.StackNumber = helper.getNextStackNumberInCluster(clusterID)
                dsShelfStack.LocationAB = stackLocation

                FilerDS.ShelfStack.AddShelfStackRow(dsShelfStack)

                'add DS4243 shelves
                For index = 1 To maxStackCount

                    ' Rows without a disk type are skipped, so gaps are allowed, for example
                    ' shelves 1, 2 and 5 filled while 3 and 4 stay empty.
                    If Me.DiskTypes_DS4243(index).SelectedItem IsNot Nothing Then

                        ' The shelf type comes from the disk type text: "SAS" is tested first,
                        ' then "SSD", and anything else counts as SATA, so text containing both
                        ' "SAS" and "SSD" is saved as SAS.
                        If Me.DiskTypes_DS4243(index).SelectedItem.ToString().Contains("SAS") Then
                            disktype = "DS4243 SAS"
                            m_DS4243AddedWithSASDriveType = True
                        ElseIf Me.DiskTypes_DS4243(index).SelectedItem.ToString().Contains("SSD") Then
                            disktype = "DS4243 SSD"
                            m_DS4243AddedWithSSDDriveType = True
                            'Else (SATA) is only other option
                        Else
                            disktype = "DS4243 SATA"
                            m_DS4243AddedWithSATADriveType = True
                        End If

                        'Adds dsNewRow to FilerDS 
                        dsDSNew = FilerDS.DiskShelf.AddDiskShelfRow(disktype, _
                                                   If(IsGaldaLorCabinet, CInt(Me.CabinetNumbers_DS4243(index).Value), CType(Me.ThirdPartyCabinetNumbers_DS4243(index).Text, Integer)), _
                                                   Me.CabinetSlots_DS4243(index).Value, _
                                                   Me.ShelfId_DS4243(index).Value, _
                                                   Me.DiskCounts_DS4243(index).Value, _
                                                   Me.DiskTypes_DS4243(index).SelectedItem.ToString(), "", "", _
                                                   shelfPortType, False, dsShelfStack, drStorage)

                    End If
                Next


            ElseIf updateMode = 0 AndAlso currentStackID > 0 Then
                ' Update mode: the stored stack must already be of type DS4243, because this
                ' handler can only rewrite DS4243 shelves.
                dsShelfStack = FilerDS.ShelfStack.FindByStackID(currentStackID)
                If (dsShelfStack.StackType <> DS4243_Stack_Type) Then
                    MsgBox("A DS14/DS2246 shelf is not allowed to change to DS4243 shelf! You can only delete the DS14/DS2246 stack, and then add a new DS4243 Stack.")
                    Exit Sub
                End If

                dsShelfStack.LocationAB = stackLocation
                dsShelfStack.StackType = DS4243_Stack_Type

                If CheckSSDDriveExistsAndValidateIt(updateMode) = False Then
                    Exit Sub
                End If

                If CheckMaxShelfCount(updateMode, "DS4243", drStorage) = False Then
                    Return
                End If

                ' Cabinet numbers are read before the old shelves are deleted.
                Dim cabinetValues(maxStackCount) As Integer
                For index = 1 To maxStackCount
                    If Me.DiskTypes_DS4243(index).SelectedItem IsNot Nothing Then
                        cabinetValues(index) = If(IsGaldaLorCabinet, CInt(Me.CabinetNumbers_DS4243(index).Value), CType(Me.ThirdPartyCabinetNumbers_DS4243(index).Text, Integer))
                    End If
                Next

                'delete old disk shelf
                Dim Shelf As FilerDataSet.DiskShelfRow
                ' The old shelves are deleted and then rebuilt from the form, instead of being
                ' edited one by one, so the stack ends up with exactly the rows that have a disk
                ' type.
                For Each Shelf In dsShelfStack.GetDiskShelfRows()
                    Shelf.Delete()

                Next
                'Old bug, the count maybe rollback, because DiskShelf table did not accept the change
                FilerDS.DiskShelf.AcceptChanges()



                'insert new ds4243 shelves
                For index = 1 To maxStackCount
                    disktype = ""

                    If (Me.DiskTypes_DS4243(index).SelectedItem Is Nothing) Then
                        'skip it, only insert shelf with disk type non-empty
                        Continue For
                    End If

                    If Me.DiskTypes_DS4243(index).SelectedItem IsNot Nothing Then

                        If Me.DiskTypes_DS4243(index).SelectedItem.ToString().Contains("SAS") Then
                            disktype = "DS4243 SAS"
                        ElseIf Me.DiskTypes_DS4243(index).SelectedItem.ToString().Contains("SSD") Then
                            disktype = "DS4243 SSD"
                            'Else (SATA) is only other option
                        Else
                            disktype = "DS4243 SATA"
                        End If
                    End If

                    'Adds dsNewRow to FilerDS 
                    dsDSNew = FilerDS.DiskShelf.AddDiskShelfRow(disktype, _
                                                   cabinetValues(index), _
                                                   Me.CabinetSlots_DS4243(index).Value, _
                                                   Me.ShelfId_DS4243(index).Value, _
                                                   Me.DiskCounts_DS4243(index).Value, _
                                                   Me.DiskTypes_DS4243(index).SelectedItem.ToString(), "", "", _
                                                   shelfPortType, False, dsShelfStack, drStorage)
                Next

            End If


            ' Reached after a successful add or update, and also when updateMode is neither 1 nor
            ' 0 with a valid stack; the form is cleared and set back to the state after a save.
            clearDiskTypes_DS4243()
            currentStackID = -1
            updateMode = 3
            updateSaveMode()
            ' Runs after the new stack exists, so the next numbering starts from the new DS4243
            ' stack count.
            AssignShelfIds()

            ' Both tables are committed, so the new rows are no longer marked as added.
            FilerDS.ShelfStack.AcceptChanges()
            FilerDS.DiskShelf.AcceptChanges()
            UpdateRAWSpace()
        Catch ex As Exception
            ' Any exception from the steps above, including from the helper and validation calls,
            ' ends up here, and the tables may then be left partly changed.
            MessageBox.Show("Unable to save the Stack, Save the project, " & _
                            "Close and reopen. If the problem persists, " & _
                        "please contact Synergy support team")
        End Try

        RaiseEvent Updated(Me, Nothing)

    End Sub

    ''' <summary>
    ''' Enables or disables the DS4243, DS2246 and DS4486 tabs (pages 1, 2 and 3) by what the
    ''' storage system supports, and shows the message from ASPEN_Util when any of them is not
    ''' supported; page 0 is never changed.
    ''' </summary>
    Private Sub IsDS4243AndDS2246TabVisible(ByVal IsFMC As Boolean, ByVal IsSMC As Boolean, ByVal drStorage As FilerDataSet.StorageSystemRow)
        Me.TabControlAdv1.TabPages.Item(1).TabEnabled = True
        Me.TabControlAdv1.TabPages.Item(2).TabEnabled = True
        Me.TabControlAdv1.TabPages.Item(3).TabEnabled = True
        ' The first branch runs when at least one of the three shelf types is not supported and
        ' disables each unsupported page.
        If Not ASPEN_Util.IsDS4243Controller(drStorage) Or Not ASPEN_Util.IsDS2246Controller(drStorage) Or Not ASPEN_Util.IsDS4486Controller(drStorage) Then
            If Not ASPEN_Util.IsDS4243Controller(drStorage) Then
                Me.TabControlAdv1.TabPages.Item(1).TabEnabled = False
            End If
            If Not ASPEN_Util.IsDS2246Controller(drStorage) Then
                Me.TabControlAdv1.TabPages.Item(2).TabEnabled = False
            End If
            If Not ASPEN_Util.IsDS4486Controller(drStorage) Then
                Me.TabControlAdv1.TabPages.Item(3).TabEnabled = False
            End If
            Me.Label_Message.Text = ASPEN_Util.NotValidShelfControllerMessage(drStorage)
        Else
            Me.TabControlAdv1.TabPages.Item(1).TabEnabled = True
            Me.TabControlAdv1.TabPages.Item(2).TabEnabled = True
            Me.TabControlAdv1.TabPages.Item(3).TabEnabled = True
            Me.Label_Message.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The tooltip is attached on each hover, so its text is shown from the second hover onward.
    ''' </summary>
    Private Sub CheckBox_TieA_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_TieA.MouseHover
        ToolTip1.SetToolTip(Me.CheckBox_TieA, "When this is checked, the stack In port will be mapped to same port on primary and partner controller. ")

    End Sub

    Private Sub CheckBox_TieBPorts_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_TieBPorts.MouseHover
        ToolTip1.SetToolTip(Me.CheckBox_TieBPorts, "When this is checked, the stack Out port will be mapped to same port on primary and partner controller. ")
    End Sub

    ''' <summary>
    ''' One handler covers the cabinet decrement buttons on all tabs, finding the button through
    ''' sender.
    ''' </summary>
    Private Sub Button_Decrement_Cab_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Decrement_Cab.MouseHover, Button_DS4243_Decrement_Cab.MouseHover, Button_DS2246_Decrement_Cab.MouseHover, btnDS4486_CabinetMinus.MouseHover
        ToolTip1.SetToolTip(CType(sender, System.Windows.Forms.Button), "Click button to decrease the cabinet number by 1. This is for GaldaLor cabinet only! ")
    End Sub

    Private Sub Button_Increment_Cab_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Increment_Cab.MouseHover, Button_DS4243_Increment_Cab.MouseHover, Button_DS2246_Increment_Cab.MouseHover, btnDS4486_CabinetPlus.MouseHover
        ToolTip1.SetToolTip(CType(sender, System.Windows.Forms.Button), "Click button to increase the cabinet number by 1. This is for GaldaLor cabinet only! ")
    End Sub

    ''' <summary>
    ''' Attaches the controller selection handler, then calls it once so that the form reflects the
    ''' initial selection; each further call attaches the handler again, so every selection change
    ''' would then run it again as well.
    ''' </summary>
    Private Sub ProjectInitDone()
        AddHandler Me.ComboBox_Controllers.SelectedIndexChanged, AddressOf Me.ComboBox_Controllers_SelectedIndexChanged

        ' Fire the comboBox_Controllers_SelectedIndexChanged() event so that initial comboBox_Controllers_SelectedIndex value (say IOM4 for FMC 20)
        ' shows up properly in the combobox
        Me.ComboBox_Controllers_SelectedIndexChanged(Me, Nothing)
    End Sub

    ''' <summary>
    ''' Renumbers the DS4243 shelf IDs on request, and does nothing while no controller is chosen.
    ''' </summary>
    Private Sub Button_DS4243_AssignShelfId_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DS4243_AssignShelfId.Click
        ' This function is called whenever the user wants a fresh Shelf ID numbering from the beginning
        If Me.ComboBox_Controllers.SelectedValue Is Nothing Then Exit Sub
        AssignShelfIds()
    End Sub

    ''' <summary>
    ''' All ten DS4243 shelf ID spinners share this handler, which refreshes through updateMe;
    ''' AssignShelfIds triggers it for every ID it changes.
    ''' </summary>
    Private Sub NumericUpDown_DS4243_ShelfId_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
            NumericUpDown_DS4243_ShelfId_1.ValueChanged, _
            NumericUpDown_DS4243_ShelfId_2.ValueChanged, _
            NumericUpDown_DS4243_ShelfId_3.ValueChanged, _
            NumericUpDown_DS4243_ShelfId_4.ValueChanged, _
            NumericUpDown_DS4243_ShelfId_5.ValueChanged, _
            NumericUpDown_DS4243_ShelfId_6.ValueChanged, _
            NumericUpDown_DS4243_ShelfId_7.ValueChanged, _
            NumericUpDown_DS4243_ShelfId_8.ValueChanged, _
            NumericUpDown_DS4243_ShelfId_9.ValueChanged, _
            NumericUpDown_DS4243_ShelfId_10.ValueChanged

        updateMe()
    End Sub

    ''' <summary>
    ''' Numbers the ten DS4243 shelf ID spinners from a block of ten chosen by how many DS4243
    ''' stacks the selected cluster already has; with no such stack, the spinners are left as they
    ''' are.
    ''' </summary>
    Private Sub AssignShelfIds()
        If Me.ComboBox_Controllers.SelectedValue Is Nothing Then Exit Sub

        'We want a fresh numbering from the beginning (assuming that no QTree etc. has come into action with non-FMC shelves etc.)
        Dim start As Integer = 1

        ' So, how many shelf stacks are already there ?
        If FilerDS.ShelfStack.Select("ClusterId = " & Me.ComboBox_Controllers.SelectedValue & " And StackType = 'DS4243'").Length > 0 Then
            ' The starting ID is (stack count + 1) * 10; for example, 2 existing stacks give IDs
            ' 30 to 39.
            start = (((FilerDS.ShelfStack.Select("ClusterId = " & Me.ComboBox_Controllers.SelectedValue & " And StackType = 'DS4243'").Length) + 1) * 10)
            ' IDs are capped at 98: 8 stacks give 90 to 97 followed by 98 and 98, and 9 or more
            ' stacks give 98 on every shelf.
            If start > 98 Then start = 98
            For i = 1 To 10
                Me.ShelfId_DS4243(i).Value = start
                start = start + 1
                If start > 98 Then start = 98
            Next

        End If

    End Sub
#End Region

#Region "DS2246 Shelf Routines"


    ''' <summary>
    ''' Called with a switch row change; the switch port view is rebuilt only when the first cluster
    ''' link of the changed switch belongs to the cluster held in the clusterID field.
    ''' </summary>
    Public Sub UpdateFMCSwitchPortTreeView(ByVal e As FilerDataSet.FCSwitchRowChangeEvent)
        ' Custom refresher for switch port treeview
        Dim drCluster As FilerDataSet.FMCLusterSwitchRow()

        drCluster = e.Row.GetFMCLusterSwitchRows
        ' A switch not linked to any cluster is ignored.
        If drCluster.Length = 0 Then Exit Sub

        If (drCluster(0).ClusterID = clusterID) Then
            Me.populateSwitchPorts(clusterID)
        End If

    End Sub

    ''' <summary>
    ''' Same as the DS4243 increment: raises the DS2246 group cabinet number, up to 10, writes it to
    ''' all ten DS2246 cabinet spinners and sets the enabled states of the buttons.
    ''' </summary>
    Private Sub Button_DS2246_Increment_Cab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DS2246_Increment_Cab.Click
        'This button click simply is to increment all non-GaldaLor Cabinet numbers by 1
        'The goal of this button click is to make adding a bunch of non-GaldaLor Cabinets easier
        If GroupCabinetNumber_DS2246 < 10 Then  'Avoid trying to make the cabinet number go > 10
            GroupCabinetNumber_DS2246 = GroupCabinetNumber_DS2246 + 1
        End If

        For cabs As Long = 1 To 10
            CabinetNumbers_DS2246(cabs).Value = GroupCabinetNumber_DS2246
        Next
        If GroupCabinetNumber_DS2246 = 10 Then
            Button_DS2246_Increment_Cab.Enabled = False
        End If
        If GroupCabinetNumber_DS2246 > 1 Then
            Button_DS2246_Decrement_Cab.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Lowers the DS2246 group cabinet number, down to 1, and applies it to all ten DS2246 cabinet
    ''' spinners.
    ''' </summary>
    Private Sub Button_DS2246_Decrement_Cab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DS2246_Decrement_Cab.Click
        'This button click simply is to decrement all non-GaldaLor Cabinet numbers by 1
        'The goal of this button click is to make adding a bunch of non-GaldaLor Cabinets easier
        If GroupCabinetNumber_DS2246 > 1 Then  'Avoid trying to make the cabinet number go < 1
            GroupCabinetNumber_DS2246 = GroupCabinetNumber_DS2246 - 1
        End If

        For cabs As Long = 1 To 10
            CabinetNumbers_DS2246(cabs).Value = GroupCabinetNumber_DS2246
        Next
        If GroupCabinetNumber_DS2246 = 1 Then
            Button_DS2246_Decrement_Cab.Enabled = False
        End If
        If GroupCabinetNumber_DS2246 < 10 Then
            Button_DS2246_Increment_Cab.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' Places the ten DS2246 shelves from the top of the cabinet downward in 2-unit steps, stepping
    ''' past the partner controller and then the primary controller, and moves later shelves into
    ''' the next cabinet after a rollover.
    ''' </summary>
    Private Sub Button_DS2246_CabinetTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DS2246_CabinetTop.Click
        If Me.ComboBox_Controllers.SelectedIndex = -1 Then Exit Sub
        Dim drClusters As FilerDataSet.StorageSystemRow = FilerDS.StorageSystem.FindByClusterID(Me.ComboBox_Controllers.SelectedValue)
        Dim FMCOwnerCab As Integer = CInt(FilerDS.Filer.FindByFilerID(drClusters.PrimaryFilerID).Cabinet)
        Dim FMCOwnerSlot As Integer = CInt(FilerDS.Filer.FindByFilerID(drClusters.PrimaryFilerID).CabinetSlot)

        Dim FMCPartnerCab As Integer = -1
        Dim FMCPartnerSlot As Integer = -1
        If (drClusters.Clustered = True) Then
            FMCPartnerCab = CInt(FilerDS.Filer.FindByFilerID(drClusters.PartnerFilerID).Cabinet)
            FMCPartnerSlot = CInt(FilerDS.Filer.FindByFilerID(drClusters.PartnerFilerID).CabinetSlot)
        End If

        Dim CabinetRollover As Boolean = False
        ' Top slot is 40, or 41 when the cabinet start offset setting is 1.
        Dim cabinetSlotNumber As Long = 40
        Dim ControllerHeight As Long
        ControllerHeight = helper.GetControllerRackUnits(Model)

        If (SDS_Globals.ASPEN_Settings("OptionCabinetStartOffset") = 1) Then
            cabinetSlotNumber = 41
        End If

        For index As Long = 1 To 10

            ' check if the last item is placed at cabinet 1, then do not increment
            If (CabinetRollover) Then
                ' After a rollover, the shelf goes into shelf 1's cabinet plus one.
                CabinetNumbers_DS2246(index).Value = CabinetNumbers_DS2246(1).Value + 1
            End If

            ' Partner, then primary controller; both are tested again until the slot collides with
            ' neither.
            Do
                If (drClusters.Clustered = True) Then
                    While True
                        ' Same collision call as the DS4243 routines, but with a shelf height of 2.
                        If (True = ASPEN_Util.CabinetCollision(CabinetNumbers_DS2246(index).Value, cabinetSlotNumber, 2, FMCPartnerCab, FMCPartnerSlot, ControllerHeight)) Then
                            cabinetSlotNumber = cabinetSlotNumber - 1
                        Else
                            Exit While
                        End If
                    End While
                End If

                While True
                    If (True = ASPEN_Util.CabinetCollision(CabinetNumbers_DS2246(index).Value, cabinetSlotNumber, 2, FMCOwnerCab, FMCOwnerSlot, ControllerHeight)) Then
                        cabinetSlotNumber = cabinetSlotNumber - 1
                    Else
                        Exit While
                    End If
                End While
            Loop While drClusters.Clustered AndAlso ASPEN_Util.CabinetCollision(CabinetNumbers_DS2246(index).Value, cabinetSlotNumber, 2, FMCPartnerCab, FMCPartnerSlot, ControllerHeight)

            CabinetSlots_DS2246(index).Value = cabinetSlotNumber
            ' With no collisions and start 40, shelves land at 40, 38, 36, and so on down to 22,
            ' so ten shelves fit without a rollover.
            cabinetSlotNumber = cabinetSlotNumber - 2
            'this is checking if the slot is overflown or not, depending on the offseting of slot.
            If cabinetSlotNumber < 0 Then
                ' The reset is always to 40, even when the offset setting started the first
                ' cabinet at 41.
                cabinetSlotNumber = 40 ' assign it to 40 for overflow case
                CabinetRollover = True
            End If

        Next

    End Sub
#End Region

End Class
