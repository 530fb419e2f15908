Imports CalreRix.FilerDataSet
Imports CalreRix
Imports CalreRix.SDS_Globals


Partial Public Class UserControl_DiskShelves_v3
    Inherits SDSBaseUserControl


#Region "Fields"

    ' this variable will store the group cabinet number


#End Region

#Region "Disk Shelf Modular Bays"

#Region "DS4486"

    ''' <summary>
    ''' Shelves are placed bottom-up from cabinetStartSlot in steps of spacing. Each shelf is pushed
    ''' upward past any slot that CabinetCollision reports against the primary controller and then
    ''' against the partner. With no collisions and no offset, shelves 1 to 10 land on slots 0, 4, 8
    ''' … 36.
    ''' </summary>
    Private Sub btnDS4486_CabinetBottom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDS4486_CabinetBottom.Click

        ' SelectedIndex -1 means no controller is chosen, so there is no StorageSystemRow to look
        ' up.
        If ComboBox_Controllers.SelectedIndex = -1 Then Exit Sub

        ' The controller combo's SelectedValue is a ClusterID, which is the key for the
        ' StorageSystem table.
        Dim stor As FilerDataSet.StorageSystemRow = FilerDS.StorageSystem.FindByClusterID(CInt(ComboBox_Controllers.SelectedValue))

        Dim primaryCabNum As Integer = CInt(FilerDS.Filer.FindByFilerID(stor.PrimaryFilerID).Cabinet)
        Dim primaryCabSlot As Integer = CInt(FilerDS.Filer.FindByFilerID(stor.PrimaryFilerID).CabinetSlot)
        ' Stays -1 when the system is not clustered. It is only read inside the stor.Clustered
        ' branches, so -1 never reaches CabinetCollision.
        Dim secondaryCabNum As Integer = -1
        Dim secondaryCabSlot As Integer = -1

        If stor.Clustered Then
            secondaryCabNum = CInt(FilerDS.Filer.FindByFilerID(stor.PartnerFilerID).Cabinet)
            secondaryCabSlot = CInt(FilerDS.Filer.FindByFilerID(stor.PartnerFilerID).CabinetSlot)
        End If

        Dim maxCabinetIncrement As Boolean = False
        Dim cabinetStartSlot As Long = 0
        Dim controllerRackUnits As Long
        ' The controller's height in rack units comes from Model and is handed to every
        ' CabinetCollision call below.
        controllerRackUnits = helper.GetControllerRackUnits(Model)


        ' With the start-offset option set to 1, numbering starts one slot higher, at 1 instead of
        ' 0. The wrap threshold below moves by one to match.
        If CalreRix.SDS_Globals.ASPEN_Settings("OptionCabinetStartOffset") = 1 Then
            cabinetStartSlot = 1
        End If
        Dim spacing As Integer = 4

        For shelfIndex As Long = 1 To 10

            ' Once a wrap has happened, this shelf and every later one are moved to the cabinet
            ' after shelf 1's cabinet.
            If maxCabinetIncrement Then
                CabinetNumbers_DS4486(shelfIndex).Value = CabinetNumbers_DS4486(1).Value + 1
            End If

            Do
                ' Each loop keeps adding one slot to cabinetStartSlot until CabinetCollision returns
                ' False for the shelf's current cabinet number.
                If CalreRix.ASPEN_Util.CabinetCollision(CabinetNumbers_DS4486(shelfIndex).Value, cabinetStartSlot, spacing, primaryCabNum, primaryCabSlot, controllerRackUnits) Then
                    Do
                        cabinetStartSlot = cabinetStartSlot + 1
                    Loop While CabinetCollision(CabinetNumbers_DS4486(shelfIndex).Value, cabinetStartSlot, spacing, primaryCabNum, primaryCabSlot, controllerRackUnits)
                End If

                ' The partner controller is only checked for clustered systems.
                If stor.Clustered Then
                    If CabinetCollision(CabinetNumbers_DS4486(shelfIndex).Value, cabinetStartSlot, spacing, secondaryCabNum, secondaryCabSlot, controllerRackUnits) Then
                        Do
                            cabinetStartSlot = cabinetStartSlot + 1
                        Loop While CabinetCollision(CabinetNumbers_DS4486(shelfIndex).Value, cabinetStartSlot, spacing, secondaryCabNum, secondaryCabSlot, controllerRackUnits)
                    End If
                End If
            Loop While stor.Clustered AndAlso CabinetCollision(CabinetNumbers_DS4486(shelfIndex).Value, cabinetStartSlot, spacing, primaryCabNum, primaryCabSlot, controllerRackUnits)

            CabinetSlots_DS4486(shelfIndex).Value = cabinetStartSlot

            ' Advance one shelf height. With no offset, 36 + 4 = 40 is above 38, so ten
            ' shelves fit, wrapping only after the last, unless collisions pushed them up.
            cabinetStartSlot = cabinetStartSlot + spacing
            ' When the next start passes the top threshold, placement restarts at slot 0. Shelves
            ' that follow then go into the next cabinet.
            If cabinetStartSlot > (IIf(CalreRix.SDS_Globals.ASPEN_Settings("OptionCabinetStartOffset") = 1, 39, 38)) Then
                cabinetStartSlot = 0

                maxCabinetIncrement = True
            End If

        Next

    End Sub

    Private Sub btnDS4486_CabinetPlus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDS4486_CabinetPlus.Click
        ' GroupCabinetNumber_DS4486 only moves up while it is below 10, so repeated clicks stop at
        ' 10.
        If GroupCabinetNumber_DS4486 < 10 Then
            GroupCabinetNumber_DS4486 += 1
        End If
        For shelfIndex As Long = 1 To 10
            ' Every DS4486 shelf gets the same cabinet number. Per-shelf cabinet edits are
            ' overwritten.
            CabinetNumbers_DS4486(shelfIndex).Value = GroupCabinetNumber_DS4486
        Next

        ' Disables the button at the upper bound so the user cannot step past 10.
        If GroupCabinetNumber_DS4486 = 10 Then
            btnDS4486_CabinetPlus.Enabled = False
        End If

        If GroupCabinetNumber_DS4486 > 1 Then
            btnDS4486_CabinetMinus.Enabled = True
        End If

    End Sub

    Private Sub btnDS4486_CabinetMinus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDS4486_CabinetMinus.Click

        ' The decrement is clamped at 1. The loop still rewrites all ten cabinet values even when
        ' nothing changed.
        If GroupCabinetNumber_DS4486 > 1 Then
            GroupCabinetNumber_DS4486 -= 1
        End If

        For shelfIndex As Long = 1 To 10
            CabinetNumbers_DS4486(shelfIndex).Value = GroupCabinetNumber_DS4486
        Next

        If GroupCabinetNumber_DS4486 = 1 Then
            btnDS4486_CabinetMinus.Enabled = False
        End If

        If GroupCabinetNumber_DS4486 < 10 Then
            btnDS4486_CabinetPlus.Enabled = True
        End If


    End Sub

    Private Sub btnDS4486_AssignShelfId_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDS4486_AssignShelfId.Click

        ' With no controller selected there is no cluster to assign shelf IDs for.
        If ComboBox_Controllers.SelectedValue Is Nothing Then Exit Sub
        AssignShelfIdsForDS4486()

    End Sub


    Private Sub btnDS4486_ClearDiskTypes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDS4486_ClearDiskTypes.Click
        clearDiskTypes_DS4486()
    End Sub

    ' Need to make DiskShelfRow of individual shelf stacks (one stack per column)

    Private Sub btnDS4486_AddStack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDS4486_AddStack.Click
        ' Despite its name, this holds the ClusterID taken from the controller combo. It is used
        ' both for the StorageSystem lookup and as the new stack's ClusterID.
        Dim primaryFilerID As Integer
        ' Every stack saved here gets LocationAB "A".
        Dim locAB As String = "A"

        Try
            If ComboBox_Controllers.SelectedItem Is Nothing Then
                ' This early Return is inside the Try, so Updated is not raised. The same holds
                ' for the other early exits before the save.
                ErrorProvider1.SetError(Me.ComboBox_Controllers, "Choose a filer.") : Return
            Else
                primaryFilerID = CInt(ComboBox_Controllers.SelectedValue)
            End If

            Dim storRow As StorageSystemRow = FilerDS.StorageSystem.FindByClusterID(primaryFilerID)

            ' Shelf 1 must have a disk type; shelves 2 to 10 are optional and are skipped when
            ' empty.
            If Me.cboDS4486_DiskType_1.SelectedItem Is Nothing Then
                ErrorProvider1.SetError(Me.cboDS4486_DiskType_1, "Shelf ID 1 MUST be defined.  Please choose a disk type for Shelf ID 1.")
                Exit Sub
            End If

            ' If CheckMaxShelfCount returns False, nothing is added or changed and the event is
            ' not raised.
            If Not CheckMaxShelfCount(updateMode, "DS4486", storRow) Then
                Exit Sub
            End If

            Dim endSiteCount As Integer

            endSiteCount = 10
            Dim stackType As String = "DS4486"
            Dim modulesPerShelf As String = "IOM6"

            ' A new stack is built only in AddNewObject mode. An update needs both
            ' UpdateExistingObject and a positive currentStackID; in any other state neither
            ' branch runs, but the form is still reset below.
            If Me.updateMode = ASPEN_UTIL.SaveMode.AddNewObject Then

                Dim newSS1 As ShelfStackRow
                ' create a new shelf stack object
                newSS1 = FilerDS.ShelfStack.NewShelfStackRow
                ' set the stack type and the clusterID
                newSS1.StackType = stackType
                ' The ShelfStackRow is added to the table before any DiskShelfRow. Each shelf row
                ' is created with newSS1 as its parent stack.
                newSS1.ClusterID = primaryFilerID
                ' get the next stack number in the cluster
                newSS1.StackNumber = CShort(helper.getNextStackNumberInCluster(primaryFilerID))
                ' set the default LocationAB value
                newSS1.LocationAB = locAB
                ' add the new shelf stack object to the dataset
                FilerDS.ShelfStack.AddShelfStackRow(newSS1)

                ' Add Each Shelf in Stack (10 Sites)
                Dim drow As DiskShelfRow

                ' add the shelves to the shelf stack
                For j As Integer = 1 To endSiteCount
                    ' Only shelves with a chosen disk type become rows, so gaps in the ten columns
                    ' are allowed. Each row carries cabinet, slot, shelf ID, disk count and the
                    ' drive name text.
                    If Me.DiskTypes_DS4486(j).SelectedItem IsNot Nothing Then
                        ' IIf evaluates both of its arguments. The third-party cabinet text is
                        ' therefore parsed with CInt even when IsGaldaLorCabinet is True. A
                        ' non-numeric value throws, which ends up in the Catch block.
                        drow = FilerDS.DiskShelf.AddDiskShelfRow("DS4486", IIf(IsGaldaLorCabinet, CabinetNumbers_DS4486(j).Value, CInt(ThirdPartyCabinetNumbers_DS4486(j).Text)), Convert.ToUInt16(CabinetSlots_DS4486(j).Value), Convert.ToUInt16(ShelfId_DS4486(j).Value), Convert.ToUInt16(DiskCounts_DS4486(j).Value), DiskTypes_DS4486(j).SelectedItem.ToString, "", "", modulesPerShelf, False, newSS1, storRow)

                    End If
                Next

            ElseIf Me.updateMode = ASPEN_UTIL.SaveMode.UpdateExistingObject AndAlso Me.currentStackID > 0 Then

                ' it IS an update

                Dim ss As ShelfStackRow = FilerDS.ShelfStack.FindByStackID(CInt(Me.currentStackID))

                ' An existing stack of another type cannot be turned into DS4486. The message
                ' tells the user to delete it and add a new one instead.
                If ss.StackType <> "DS4486" Then
                    MsgBox("A DS4486 shelf is not allowed to change to DS14/DS4243/DS42246 shelf! You can only delete the DS14/DS4243/DS42246 stack, and then add a new DS4486 Stack.")
                    Return
                End If

                ss.LocationAB = locAB
                ss.StackType = stackType

                ' this part is complicated.  We need to find the DiskShelfRows that this ShelfStackRow 
                ' owns and delete them. Rather than modify them...O functional programming!!
                For Each osObject As DiskShelfRow In ss.GetDiskShelfRows
                    ' Rather than edit existing shelf rows, the update deletes every shelf owned
                    ' by the stack and rebuilds them from the current form values.
                    osObject.Delete()
                Next
                ' AcceptChanges removes the Deleted rows from the table before the rebuilt rows
                ' are added. It also commits any other pending change in the DiskShelf table.
                FilerDS.DiskShelf.AcceptChanges() ' This is a necessary evil!
                ' Same as above ...but here we will create DiskShelfRows
                Dim drow As DiskShelfRow
                Dim j As Integer
                Dim diskType As String
                For j = 1 To 10
                    ' Reset for every column so a skipped column cannot leave a value behind.
                    diskType = ""
                    ' skip if we didn't choose a disk type
                    If Me.DiskTypes_DS4486(j).SelectedItem Is Nothing Then
                        Continue For
                    End If
                    ' get the shelf type
                    If DiskTypes_DS4486(j).SelectedItem IsNot Nothing Then
                        diskType = "DS4486"
                    End If
                    ' Rebuilt rows hang off the existing stack row ss, so the stack keeps its
                    ' StackID and StackNumber.
                    drow = FilerDS.DiskShelf.AddDiskShelfRow(diskType, If(IsGaldaLorCabinet, CabinetNumbers_DS4486(j).Value, CInt(ThirdPartyCabinetNumbers_DS4486(j).Text)), Convert.ToUInt16(CabinetSlots_DS4486(j).Value), Convert.ToUInt16(ShelfId_DS4486(j).Value), Convert.ToUInt16(DiskCounts_DS4486(j).Value), DiskTypes_DS4486(j).SelectedItem.ToString, "", "", modulesPerShelf, False, ss, storRow)
                Next

            End If

            ' After a save the form returns to its empty state. Clearing currentStackID to -1
            ' means the next save cannot be taken for an update of this stack.
            clearDiskTypes_DS4486()
            Me.currentStackID = -1
            ' updateMode is set to 3 before updateSaveMode is called.
            updateMode = 3
            updateSaveMode()

            ' Shelf IDs are suggested again only after the stack rows exist in the tables.
            AssignShelfIdsForDS4486()
            ' Both tables are committed, so the added stack and shelf rows become Unchanged.
            FilerDS.ShelfStack.AcceptChanges() ' We are committing the changes to the ShelfStack Table...
            FilerDS.DiskShelf.AcceptChanges()
            ' Update the RAW Capacities for all disk drives.
            UpdateRAWSpace()

        Catch ex As Exception
            ' Any exception from the save path ends up here. Rows already added before the failure
            ' are not removed by this handler.
            MessageBox.Show("Unable to save the Stack, Save the project, Close and reopen. If the problem persists, please contact Synergy support team")

        End Try

        ' Raised after a completed save and also after a caught exception. It is not raised after
        ' the early validation exits.
        RaiseEvent Updated(Me, Nothing)
    End Sub

    Private Sub nudDS4486_ShelfId_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudDS4486_ShelfId_1.ValueChanged, nudDS4486_ShelfId_2.ValueChanged, nudDS4486_ShelfId_3.ValueChanged, nudDS4486_ShelfId_4.ValueChanged, nudDS4486_ShelfId_5.ValueChanged, nudDS4486_ShelfId_6.ValueChanged, nudDS4486_ShelfId_7.ValueChanged, nudDS4486_ShelfId_8.ValueChanged, nudDS4486_ShelfId_9.ValueChanged, nudDS4486_ShelfId_10.ValueChanged
        ' Any shelf ID change refreshes the control through updateMe.
        updateMe()
    End Sub

    Private Sub cboDS4486_DiskType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDS4486_DiskType_1.SelectedIndexChanged, cboDS4486_DiskType_2.SelectedIndexChanged, cboDS4486_DiskType_3.SelectedIndexChanged, cboDS4486_DiskType_4.SelectedIndexChanged, cboDS4486_DiskType_5.SelectedIndexChanged, cboDS4486_DiskType_6.SelectedIndexChanged, cboDS4486_DiskType_7.SelectedIndexChanged, cboDS4486_DiskType_8.SelectedIndexChanged, cboDS4486_DiskType_9.SelectedIndexChanged, cboDS4486_DiskType_10.SelectedIndexChanged
        ' The collision check runs on every selection change, including clearing a selection.
        SlotCollisionCheck_DS4486()
        Dim cbo As ComboBox = CType(sender, ComboBox)
        ' updateMe is skipped when the selection was cleared. The Clear button calls updateMe
        ' itself.
        If cbo.SelectedItem IsNot Nothing Then
            updateMe()
        End If
    End Sub

    ''' <summary>
    ''' Changing a cabinet or a slot can create or remove a collision, so both run the check before
    ''' refreshing.
    ''' </summary>
    Private Sub nudDS4486_Cabinet_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudDS4486_Cabinet_1.ValueChanged, nudDS4486_Cabinet_2.ValueChanged, nudDS4486_Cabinet_3.ValueChanged, nudDS4486_Cabinet_4.ValueChanged, nudDS4486_Cabinet_5.ValueChanged, nudDS4486_Cabinet_6.ValueChanged, nudDS4486_Cabinet_7.ValueChanged, nudDS4486_Cabinet_8.ValueChanged, nudDS4486_Cabinet_9.ValueChanged, nudDS4486_Cabinet_10.ValueChanged
        SlotCollisionCheck_DS4486()
        updateMe()
    End Sub

    Private Sub nudDS4486_Slot_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudDS4486_Slot_1.ValueChanged, nudDS4486_Slot_2.ValueChanged, nudDS4486_Slot_3.ValueChanged, nudDS4486_Slot_4.ValueChanged, nudDS4486_Slot_5.ValueChanged, nudDS4486_Slot_6.ValueChanged, nudDS4486_Slot_7.ValueChanged, nudDS4486_Slot_8.ValueChanged, nudDS4486_Slot_9.ValueChanged, nudDS4486_Slot_10.ValueChanged
        SlotCollisionCheck_DS4486()
        updateMe()
    End Sub

    Private Sub btnDS4486_Clear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDS4486_Clear_1.Click, btnDS4486_Clear_2.Click, btnDS4486_Clear_3.Click, btnDS4486_Clear_4.Click, btnDS4486_Clear_5.Click, btnDS4486_Clear_6.Click, btnDS4486_Clear_7.Click, btnDS4486_Clear_8.Click, btnDS4486_Clear_9.Click, btnDS4486_Clear_10.Click
        Dim btn As Button = CType(sender, Button)
        ' The combo box is found by swapping the name prefix, so btnDS4486_Clear_N clears
        ' cboDS4486_DiskType_N. Both controls must keep matching suffixes, and the combo must be a
        ' direct child of gbxDS4486.
        Dim cb As ComboBox = Me.gbxDS4486.Controls.Item(btn.Name.Replace("btnDS4486_Clear_", "cboDS4486_DiskType_"))
        cb.SelectedIndex = -1
        updateMe()
    End Sub

    Private Function SlotCollisionCheck_DS4486() As Boolean
        ' Assigning to the function name sets the default return value before any check runs.
        SlotCollisionCheck_DS4486 = False
        ' All earlier collision icons are cleared first, so a collision that has been fixed stops
        ' showing.
        ErrorProvider2.Clear()

        Dim masterSlot, masterCabNum As Long
        Dim slot, cabNum As Long
        Dim collisionFound As Boolean = False
        ' masterCabNum first serves as a guard on the selected controller value. Inside the loop
        ' it is replaced by each shelf's own cabinet number.
        masterCabNum = CLng(ComboBox_Controllers.SelectedValue)

        If masterCabNum > -1 Then

            For i As Long = 1 To 10
                ' Null entries in the control arrays are skipped rather than dereferenced.
                If CabinetSlots_DS4486(i) Is Nothing Then Continue For
                If CabinetNumbers_DS4486(i) Is Nothing Then Continue For
                masterSlot = CLng(CabinetSlots_DS4486(i).Value)
                masterCabNum = CLng(CabinetNumbers_DS4486(i).Value)
                ' Only shelves with a disk type take part. Empty shelves have their error text
                ' cleared in the Else branch.
                If DiskTypes_DS4486(i).SelectedIndex >= 0 Then
                    For j As Long = 2 To 10
                        If DiskTypes_DS4486(j).SelectedIndex >= 0 Then
                            If CabinetSlots_DS4486(j) Is Nothing Then Continue For
                            If CabinetNumbers_DS4486(j) Is Nothing Then Continue For
                            If i <> j Then     ' don't compare the shelf to itself!
                                ' Two shelves are compared whatever their disk types.
                                If DiskTypes_DS4486(j).SelectedItem IsNot Nothing Then ' we are good to check against each other
                                    slot = CLng(CabinetSlots_DS4486(j).Value)
                                    cabNum = CLng(CabinetNumbers_DS4486(j).Value)
                                    ' A collision means the same cabinet number and the same slot.
                                    ' For example, shelves 3 and 5 both at cabinet 1, slot 8.
                                    If slot = masterSlot And cabNum = masterCabNum Then ' collision
                                        ErrorProvider2.SetError(CabinetSlots_DS4486(i), "Cabinet Slot Position Collision")
                                        ErrorProvider2.SetError(CabinetSlots_DS4486(j), "Cabinet Slot Position Collision")
                                        ErrorProvider2.SetIconPadding(CabinetSlots_DS4486(i), 32)
                                        ErrorProvider2.SetIconPadding(CabinetSlots_DS4486(j), 32)
                                        ' The check stops at the first colliding pair found, so at
                                        ' most one pair is marked per run.
                                        Return True
                                    End If
                                End If
                            End If
                        End If

                    Next
                Else
                    ' Clearing the error text removes any icon left over on a shelf whose disk
                    ' type was emptied.
                    ErrorProvider2.SetError(CabinetNumbers_DS4486(i), "")
                    ErrorProvider2.SetError(CabinetSlots_DS4486(i), "")
                End If
            Next

        End If
        Return collisionFound
    End Function

#End Region

#Region "DS4246"


    ''' <summary>
    ''' Fills all ten DS4246 disk-type combos with the same drive list. The list is looked up for
    ''' the selected storage system's model and OS version, restricted to shelf type DS4246.
    ''' </summary>
    Private Sub FillDS4246Drives()


        ' The items are cleared first, so refilling after a controller change does not pile up
        ' duplicate drive names.
        For j As Long = 1 To 10
            Me.DiskTypes_DS4246(j).Items.Clear()
        Next

        Dim dt As DataTable

        Dim dr As DataRow

        Try
            myDS4246DriveDV = SynergyDataManager.getInstance.getDiskDriveDataViewByShelf(FilerDS.StorageSystem.FindByClusterID(CInt(ComboBox_Controllers.SelectedValue)).Model, FilerDS.StorageSystem.FindByClusterID(CInt(ComboBox_Controllers.SelectedValue)).ONTAPVersion, "DS4246")

            ' ToTable copies the rows in the view's filter and sort order. Each SDS_DriveName
            ' value is then added to every shelf combo in that order.
            dt = myDS4246DriveDV.ToTable()
            For Each dr In dt.Rows
                For i As Long = 1 To 10
                    Me.DiskTypes_DS4246(i).Items.Add(dr.Item("SDS_DriveName"))
                Next
            Next

        Catch ex As Exception

            ' Any failure in the lookup, such as no storage system for the selected value, shows
            ' the invalid platform/OS combination message. The message is built from the control's
            ' Model and OntapVersion.
            MsgBox(ASPEN_Util.GetInvalidPlatformOSCombinationMessage(Model, OntapVersion), , ASPEN_Util.GetInvalidPlatformOSCombinationTitle)

        End Try

    End Sub

    Private Sub clearDiskTypes_DS4246()
        Dim x As Integer
        For x = 1 To 10
            Me.DiskTypes_DS4246(x).SelectedIndex = -1
            ' Each shelf resets to 24 disks, cabinet 1 and the slot in startOffSet, with no disk
            ' type selected.
            Me.DiskCounts_DS4246(x).Value = 24
            Me.CabinetNumbers_DS4246(x).Value = 1
            Me.CabinetSlots_DS4246(x).Value = Me.startOffSet
            Me.lblShelfId_DS4246(x).Text = "0"
            Me.ThirdPartyCabinetNumbers_DS4246(x).Text = "1"
        Next

        ' Cabinet 1 is the lowest group number, so the minus button is disabled.
        Me.btnDS4246_CabinetMinus.Enabled = False
        ' Runs last, so suggested shelf IDs overwrite whatever the ShelfId controls held before
        ' the reset.
        AssignShelfIdsForDS4246()
    End Sub

    Private Sub AssignShelfIdsForDS4246()
        If ComboBox_Controllers.SelectedValue Is Nothing Then Exit Sub
        Dim shelfId As Integer = 1
        ' Counts the DS4246 stacks already saved for the selected cluster. The filter is built by
        ' concatenating the raw SelectedValue.
        Dim s() As DataRow = FilerDS.ShelfStack.Select("ClusterId = " & ComboBox_Controllers.SelectedValue & " And StackType = 'DS4246'")
        ' With no saved DS4246 stacks, the ShelfId controls are left unchanged.
        If s.Length > 0 Then
            ' The suggested IDs start at ten times the stack count plus one and are capped at 98.
            ' Two saved stacks give shelves 30 to 39; nine or more give 98 for every shelf.
            shelfId = (s.Length + 1) * 10
            If shelfId > 98 Then
                shelfId = 98
            End If

            For i As Integer = 1 To 10
                Me.ShelfId_DS4246(i).Value = CDec(shelfId)
                shelfId = shelfId + 1
                If shelfId > 98 Then
                    shelfId = 98
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Works like the bottom layout but runs downward from slot 38 (39 with offset), and checks the
    ''' partner before the primary controller. The loops lower the start until CabinetCollision
    ''' returns False. With no collisions, shelves 1 to 10 take slots 38, 34 … 2.
    ''' </summary>
    Private Sub btnDS4246_CabinetTop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDS4246_CabinetTop.Click
        If ComboBox_Controllers.SelectedIndex = -1 Then Exit Sub

        Dim stor As FilerDataSet.StorageSystemRow = FilerDS.StorageSystem.FindByClusterID(CInt(ComboBox_Controllers.SelectedValue))

        Dim primaryCabNum As Integer = CInt(FilerDS.Filer.FindByFilerID(stor.PrimaryFilerID).Cabinet)
        Dim primaryCabSlot As Integer = CInt(FilerDS.Filer.FindByFilerID(stor.PrimaryFilerID).CabinetSlot)
        Dim secondaryCabNum As Integer = -1
        Dim secondaryCabSlot As Integer = -1

        If stor.Clustered Then
            secondaryCabNum = CInt(FilerDS.Filer.FindByFilerID(stor.PartnerFilerID).Cabinet)
            secondaryCabSlot = CInt(FilerDS.Filer.FindByFilerID(stor.PartnerFilerID).CabinetSlot)
        End If

        Dim maxCabinetIncrement As Boolean = False
        Dim cabinetStartSlot As Long = 38
        ' This initial 3 is always replaced by the GetControllerRackUnits result on the next
        ' assignment.
        Dim controllerRackUnits As Long = 3

        controllerRackUnits = helper.GetControllerRackUnits(Model)

        If CalreRix.SDS_Globals.ASPEN_Settings("OptionCabinetStartOffset") = 1 Then
            cabinetStartSlot = 39
        End If
        Dim spacing As Integer = 4


        For shelfIndex As Long = 1 To 10
            'check to make sure the cabinet has space available. If not, place the shelf in another cabinet
            If maxCabinetIncrement Then
                CabinetNumbers_DS4246(shelfIndex).Value = CabinetNumbers_DS4246(1).Value + 1
            End If

            Do
                If stor.Clustered Then
                    If CabinetCollision(CabinetNumbers_DS4246(shelfIndex).Value, cabinetStartSlot, spacing, secondaryCabNum, secondaryCabSlot, controllerRackUnits) Then
                        Do
                            cabinetStartSlot = cabinetStartSlot - 1
                        Loop While CabinetCollision(CabinetNumbers_DS4246(shelfIndex).Value, cabinetStartSlot, spacing, secondaryCabNum, secondaryCabSlot, controllerRackUnits)
                    End If
                End If
                If CabinetCollision(CabinetNumbers_DS4246(shelfIndex).Value, cabinetStartSlot, spacing, primaryCabNum, primaryCabSlot, controllerRackUnits) Then
                    Do
                        cabinetStartSlot = cabinetStartSlot - 1
                    Loop While CabinetCollision(CabinetNumbers_DS4246(shelfIndex).Value, cabinetStartSlot, spacing, primaryCabNum, primaryCabSlot, controllerRackUnits)
                End If
            Loop While stor.Clustered AndAlso CabinetCollision(CabinetNumbers_DS4246(shelfIndex).Value, cabinetStartSlot, spacing, secondaryCabNum, secondaryCabSlot, controllerRackUnits)

            CabinetSlots_DS4246(shelfIndex).Value = cabinetStartSlot
            cabinetStartSlot = cabinetStartSlot - spacing
            ' Going below slot 0 restarts at 38 and flags later shelves for the next cabinet after
            ' shelf 1's cabinet.
            If cabinetStartSlot < 0 Then
                cabinetStartSlot = 38
                maxCabinetIncrement = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Bottom-up DS4246 layout, the same as the DS4486 version but with a lower top threshold: 38,
    ''' or 39 with offset.
    ''' </summary>
    Private Sub btnDS4246_CabinetBottom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDS4246_CabinetBottom.Click
        If ComboBox_Controllers.SelectedIndex = -1 Then Exit Sub

        Dim stor As FilerDataSet.StorageSystemRow = FilerDS.StorageSystem.FindByClusterID(CInt(ComboBox_Controllers.SelectedValue))

        Dim primaryCabNum As Integer = CInt(FilerDS.Filer.FindByFilerID(stor.PrimaryFilerID).Cabinet)
        Dim primaryCabSlot As Integer = CInt(FilerDS.Filer.FindByFilerID(stor.PrimaryFilerID).CabinetSlot)
        Dim secondaryCabNum As Integer = -1
        Dim secondaryCabSlot As Integer = -1

        If stor.Clustered Then
            secondaryCabNum = CInt(FilerDS.Filer.FindByFilerID(stor.PartnerFilerID).Cabinet)
            secondaryCabSlot = CInt(FilerDS.Filer.FindByFilerID(stor.PartnerFilerID).CabinetSlot)
        End If

        Dim maxCabinetIncrement As Boolean = False
        Dim cabinetStartSlot As Long = 0
        Dim controllerRackUnits As Long = 3
        controllerRackUnits = helper.GetControllerRackUnits(Model)

        If CalreRix.SDS_Globals.ASPEN_Settings("OptionCabinetStartOffset") = 1 Then
            cabinetStartSlot = 1
        End If
        Dim spacing As Integer = 4

        For shelfIndex As Long = 1 To 10

            If maxCabinetIncrement Then
                CabinetNumbers_DS4246(shelfIndex).Value = CabinetNumbers_DS4246(1).Value + 1
            End If

            Do
                If CalreRix.ASPEN_Util.CabinetCollision(CabinetNumbers_DS4246(shelfIndex).Value, cabinetStartSlot, spacing, primaryCabNum, primaryCabSlot, controllerRackUnits) Then
                    Do
                        cabinetStartSlot = cabinetStartSlot + 1
                    Loop While CabinetCollision(CabinetNumbers_DS4246(shelfIndex).Value, cabinetStartSlot, spacing, primaryCabNum, primaryCabSlot, controllerRackUnits)
                End If

                If stor.Clustered Then
                    If CabinetCollision(CabinetNumbers_DS4246(shelfIndex).Value, cabinetStartSlot, spacing, secondaryCabNum, secondaryCabSlot, controllerRackUnits) Then
                        Do
                            cabinetStartSlot = cabinetStartSlot + 1
                        Loop While CabinetCollision(CabinetNumbers_DS4246(shelfIndex).Value, cabinetStartSlot, spacing, secondaryCabNum, secondaryCabSlot, controllerRackUnits)
                    End If
                End If
            Loop While stor.Clustered AndAlso CabinetCollision(CabinetNumbers_DS4246(shelfIndex).Value, cabinetStartSlot, spacing, primaryCabNum, primaryCabSlot, controllerRackUnits)

            CabinetSlots_DS4246(shelfIndex).Value = cabinetStartSlot
            cabinetStartSlot = cabinetStartSlot + spacing
            ' Ten shelves from slot 0 end at 36. The next start, 40, is above 38, so the wrap
            ' happens only after the last shelf and changes nothing visible.
            If cabinetStartSlot > (IIf(CalreRix.SDS_Globals.ASPEN_Settings("OptionCabinetStartOffset") = 1, 39, 38)) Then
                cabinetStartSlot = 0
                maxCabinetIncrement = True
            End If

        Next
    End Sub


    Private Sub btnDS4246_CabinetPlus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDS4246_CabinetPlus.Click
        ' Same clamped group stepping as DS4486, but on GroupCabinetNumber_DS4246 and the DS4246
        ' controls.
        If GroupCabinetNumber_DS4246 < 10 Then
            GroupCabinetNumber_DS4246 += 1
        End If
        For shelfIndex As Long = 1 To 10
            CabinetNumbers_DS4246(shelfIndex).Value = GroupCabinetNumber_DS4246
        Next

        If GroupCabinetNumber_DS4246 = 10 Then
            btnDS4246_CabinetPlus.Enabled = False
        End If

        If GroupCabinetNumber_DS4246 > 1 Then
            btnDS4246_CabinetMinus.Enabled = True
        End If
    End Sub

    Private Sub btnDS4246_CabinetMinus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDS4246_CabinetMinus.Click
        ' decrement
        If GroupCabinetNumber_DS4246 > 1 Then
            GroupCabinetNumber_DS4246 -= 1
        End If

        For shelfIndex As Long = 1 To 10
            CabinetNumbers_DS4246(shelfIndex).Value = GroupCabinetNumber_DS4246
        Next

        If GroupCabinetNumber_DS4246 = 1 Then
            btnDS4246_CabinetMinus.Enabled = False
        End If

        If GroupCabinetNumber_DS4246 < 10 Then
            btnDS4246_CabinetPlus.Enabled = True
        End If

    End Sub

    Private Sub btnDS4246_AssignShelfId_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDS4246_AssignShelfId.Click
        ' The guard repeats the one inside AssignShelfIdsForDS4246.
        If ComboBox_Controllers.SelectedValue Is Nothing Then Exit Sub
        AssignShelfIdsForDS4246()
    End Sub

    Private Sub btnDS4246_ClearDiskTypes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDS4246_ClearDiskTypes.Click
        clearDiskTypes_DS4246()
    End Sub

#End Region

#End Region

#Region "DS4486 Components"
#End Region

#Region "DS4246 Components"

#End Region

#Region "Events Exposed For Screen Directly"

#End Region

End Class
