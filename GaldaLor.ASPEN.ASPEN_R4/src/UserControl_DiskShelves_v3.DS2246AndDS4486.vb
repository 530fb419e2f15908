Imports System.Collections.Generic
Imports System.Linq
Imports CalreRix
Imports SDSApp

Partial Public Class UserControl_DiskShelves_v3
    Inherits SDSBaseUserControl

#Region "Local - Sub-Routine(s) - DS2246"

    ''' <summary>
    ''' Lays out DS2246 shelves 1 to 10 upward from the bottom of the cabinet, two units apart. It
    ''' skips any position that would overlap a controller and moves the remaining shelves to the
    ''' next cabinet once the slot counter runs past the top.
    ''' </summary>
    Private Sub Button_DS2246_CabinetBottom_Click(sender As System.Object, e As System.EventArgs) Handles Button_DS2246_CabinetBottom.Click

        ' With no controller selected there is no storage system row to read the controller
        ' positions from, so nothing is placed.
        If Me.ComboBox_Controllers.SelectedIndex = -1 Then Exit Sub

        Dim iCabinet1 As Integer
        Dim iSlot1 As Integer
        Dim iCabinet2 As Integer
        Dim iSlot2 As Integer
        ' The primary controller's cabinet and slot, and the partner's when clustered, are the
        ' positions shelves must not overlap. The -1 partner values are never compared, because
        ' the partner loop runs only when Clustered is set.
        Dim oSys As FilerDataSet.StorageSystemRow = FilerDS.StorageSystem.FindByClusterID(CType(ComboBox_Controllers.SelectedValue, Integer))
        iCabinet1 = CInt(FilerDS.Filer.FindByFilerID(oSys.PrimaryFilerID).Cabinet)
        iSlot1 = CInt(FilerDS.Filer.FindByFilerID(oSys.PrimaryFilerID).CabinetSlot)
        iCabinet2 = -1
        iSlot2 = -1
        If oSys.Clustered Then
            iCabinet2 = CInt(FilerDS.Filer.FindByFilerID(oSys.PartnerFilerID).Cabinet)
            iSlot2 = CInt(FilerDS.Filer.FindByFilerID(oSys.PartnerFilerID).CabinetSlot)
        End If
        ' NextStack turns True once the slot counter wraps. From then on, every remaining shelf is
        ' moved to the cabinet after shelf 1's cabinet.
        Dim NextStack As Boolean = False
        Dim sCabinetNumber As Long = 0
        'Get the rack count for the controller
        Dim RackUnit As Long = helper.GetControllerRackUnits(Model)

        ' With the start offset option set to 1, placement begins at slot 1 instead of 0, and the
        ' wrap limit below moves from 40 to 41 to match.
        If SDS_Globals.ASPEN_Settings("OptionCabinetStartOffset") = 1 Then sCabinetNumber = 1

        For i As Long = 1 To 10
            If NextStack Then
                ' The cabinet is set from shelf 1's current value rather than this shelf's, so all
                ' wrapped shelves share one cabinet number: shelf 1's plus one.
                CabinetNumbers_DS2246(i).Value = CabinetNumbers_DS2246(1).Value + 1
            End If
            Do
                ' The counter climbs one unit at a time until a 2-unit shelf at sCabinetNumber in this
                ' shelf's cabinet no longer collides with the primary controller.
                Do While ASPEN_Util.CabinetCollision(Me.CabinetNumbers_DS2246(i).Value, sCabinetNumber, 2, iCabinet1, iSlot1, RackUnit)
                    sCabinetNumber = sCabinetNumber + 1
                Loop
                If oSys.Clustered Then
                    ' The same one-unit skip is applied for the partner controller, after the primary
                    ' check; both are tested again until the shelf collides with neither.
                    Do While ASPEN_Util.CabinetCollision(Me.CabinetNumbers_DS2246(i).Value, sCabinetNumber, 2, iCabinet2, iSlot2, RackUnit)
                        sCabinetNumber = sCabinetNumber + 1
                    Loop
                End If
            Loop While oSys.Clustered AndAlso ASPEN_Util.CabinetCollision(Me.CabinetNumbers_DS2246(i).Value, sCabinetNumber, 2, iCabinet1, iSlot1, RackUnit)
            ' Example with offset 0 and no collisions: shelf 1 gets slot 0, shelf 2 slot 2, and so
            ' on up to slot 18 for shelf 10, leaving the counter at 20.
            CabinetSlots_DS2246(i).Value = sCabinetNumber
            sCabinetNumber += 2

            ' Example with offset 0: a shelf placed at 40 pushes the counter to 42, which is over
            ' 40. The counter resets to 0 and the later shelves go to the next cabinet.
            If sCabinetNumber > IIf(SDS_Globals.ASPEN_Settings("OptionCabinetStartOffset") = 1, 41, 40) Then
                sCabinetNumber = 0
                NextStack = True
            End If
        Next

    End Sub

    ''' <summary>
    ''' One handler serves all ten clear buttons. It finds the matching disk-type combo by swapping
    ''' the name prefix, so Button_DS2246_ClearShelf7 maps to ComboBox_DS2246_DiskType_7. The
    ''' control names must keep this pattern for the lookup to work.
    ''' </summary>
    Private Sub Button_DS2246_ClearShelf_Click(sender As Object, e As EventArgs) Handles Button_DS2246_ClearShelf6.Click, Button_DS2246_ClearShelf5.Click, Button_DS2246_ClearShelf4.Click, Button_DS2246_ClearShelf3.Click, Button_DS2246_ClearShelf2.Click, Button_DS2246_ClearShelf10.Click, Button_DS2246_ClearShelf1.Click, Button_DS2246_ClearShelf9.Click, Button_DS2246_ClearShelf8.Click, Button_DS2246_ClearShelf7.Click

        Dim btn As Button = CType(sender, Button)
        Dim comBox As ComboBox = Me.GroupBox_DS2246.Controls.Item(btn.Name.Replace("Button_DS2246_ClearShelf", "ComboBox_DS2246_DiskType_"))
        ' Setting the index to -1 fires the combo's SelectedIndexChanged handler, which reruns the
        ' collision check. That handler skips updateMe when nothing is selected, so updateMe is
        ' called here explicitly.
        comBox.SelectedIndex = -1
        Me.updateMe()

    End Sub

    Private Sub ComboBox_DS2246_DiskType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox_DS2246_DiskType_1.SelectedIndexChanged, ComboBox_DS2246_DiskType_2.SelectedIndexChanged, ComboBox_DS2246_DiskType_3.SelectedIndexChanged, ComboBox_DS2246_DiskType_4.SelectedIndexChanged, ComboBox_DS2246_DiskType_5.SelectedIndexChanged, ComboBox_DS2246_DiskType_6.SelectedIndexChanged, ComboBox_DS2246_DiskType_7.SelectedIndexChanged, ComboBox_DS2246_DiskType_8.SelectedIndexChanged, ComboBox_DS2246_DiskType_9.SelectedIndexChanged, ComboBox_DS2246_DiskType_10.SelectedIndexChanged

        ' The collision check runs before the Nothing test, so clearing a shelf also refreshes the
        ' error markers. updateMe runs only when a disk type is actually chosen.
        SlotCollisionCheck_DS2246()
        Dim comBox As ComboBox = CType(sender, ComboBox)
        If comBox.SelectedItem IsNot Nothing Then
            Me.updateMe()
        End If

    End Sub

    Private Sub NumericUpDown_DS2246_Cabinet_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown_DS2246_Cabinet_1.ValueChanged, NumericUpDown_DS2246_Cabinet_2.ValueChanged, NumericUpDown_DS2246_Cabinet_3.ValueChanged, NumericUpDown_DS2246_Cabinet_4.ValueChanged, NumericUpDown_DS2246_Cabinet_5.ValueChanged, NumericUpDown_DS2246_Cabinet_6.ValueChanged, NumericUpDown_DS2246_Cabinet_7.ValueChanged, NumericUpDown_DS2246_Cabinet_8.ValueChanged, NumericUpDown_DS2246_Cabinet_9.ValueChanged, NumericUpDown_DS2246_Cabinet_10.ValueChanged

        ' Changing a shelf's cabinet can create or remove a collision, so the check reruns before
        ' the view is refreshed.
        SlotCollisionCheck_DS2246()
        Me.updateMe()

    End Sub

    ''' <summary>
    ''' Changing a slot is handled the same way as changing a cabinet: collision check first, then
    ''' refresh.
    ''' </summary>
    Private Sub NumericUpDown_DS2246_Slot_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown_DS2246_Slot_1.ValueChanged, NumericUpDown_DS2246_Slot_2.ValueChanged, NumericUpDown_DS2246_Slot_3.ValueChanged, NumericUpDown_DS2246_Slot_4.ValueChanged, NumericUpDown_DS2246_Slot_5.ValueChanged, NumericUpDown_DS2246_Slot_6.ValueChanged, NumericUpDown_DS2246_Slot_7.ValueChanged, NumericUpDown_DS2246_Slot_8.ValueChanged, NumericUpDown_DS2246_Slot_9.ValueChanged, NumericUpDown_DS2246_Slot_10.ValueChanged

        SlotCollisionCheck_DS2246()
        Me.updateMe()

    End Sub

    ''' <summary>
    ''' Clears all markers, then compares pairs of shelves that both have a disk type chosen. It
    ''' marks the slot controls of the first pair that shares the same cabinet number and slot,
    ''' whatever their disk types, and returns True.
    ''' </summary>
    Private Function SlotCollisionCheck_DS2246() As Boolean

        ErrorProvider2.Clear()
        Dim hasErrors As Boolean = False
        ' The selected controller value is converted to a cluster ID. Only a value above -1 runs
        ' the check.
        Dim MyClusterId As Long = CLng(Me.ComboBox_Controllers.SelectedValue)
        If MyClusterId > -1 Then
            Dim mySlot, myShelfID As Long, hostSlot, hostShelfID As Long
            For hostShelf As Long = 1 To 10
                ' The shelf control arrays may hold Nothing entries, and those shelves are
                ' skipped.
                If CabinetSlots_DS2246(hostShelf) Is Nothing Then Continue For
                If CabinetNumbers_DS2246(hostShelf) Is Nothing Then Continue For
                hostSlot = Convert.ToInt64(CabinetSlots_DS2246(hostShelf).Value)
                hostShelfID = Convert.ToInt64(CabinetNumbers_DS2246(hostShelf).Value)
                ' Only shelves with a chosen disk type take part. A host shelf with no type gets
                ' its cabinet and slot markers blanked in the Else branch.
                If DiskTypes_DS2246(hostShelf).SelectedIndex >= 0 Then
                    For checkShelf As Long = 2 To 10
                        If DiskTypes_DS2246(checkShelf).SelectedIndex >= 0 Then
                            If CabinetSlots_DS2246(checkShelf) Is Nothing Then Continue For
                            If CabinetNumbers_DS2246(checkShelf) Is Nothing Then Continue For
                            If hostShelf <> checkShelf Then
                                ' Shelves are compared whatever their selected items, so two
                                ' different disk types at the same cabinet and slot are also
                                ' flagged.
                                If DiskTypes_DS2246(checkShelf).SelectedItem IsNot Nothing Then
                                    mySlot = Convert.ToInt64(CabinetSlots_DS2246(checkShelf).Value)
                                    myShelfID = Convert.ToInt64(CabinetNumbers_DS2246(checkShelf).Value)
                                    ' Both the slot and the cabinet must match. Example: shelves 1
                                    ' and 3, both of the same type, in cabinet 1 at slot 4 get
                                    ' both their slot controls marked.
                                    If mySlot = hostSlot And hostShelfID = myShelfID Then
                                        ErrorProvider2.SetError(CabinetSlots_DS2246(hostShelf), "Cabinet Slot Position Collision")
                                        ErrorProvider2.SetError(CabinetSlots_DS2246(checkShelf), "Cabinet Slot Position Collision")
                                        ' The padding of 32 pushes each error icon further out
                                        ' beside its slot control.
                                        ErrorProvider2.SetIconPadding(CabinetSlots_DS2246(hostShelf), 32)
                                        ErrorProvider2.SetIconPadding(CabinetSlots_DS2246(checkShelf), 32)
                                        ' The check stops at the first collision found, so at most
                                        ' one pair is marked per run.
                                        Return True
                                    End If
                                End If
                            End If
                        End If
                    Next
                Else
                    ErrorProvider2.SetError(CabinetNumbers_DS2246(hostShelf), "")
                    ErrorProvider2.SetError(CabinetSlots_DS2246(hostShelf), "")
                End If
            Next
        End If
        Return hasErrors

    End Function

    ''' <summary>
    ''' Without a selected controller there is no cluster to count stacks for.
    ''' </summary>
    Private Sub Button_DS2246_AssignShelfId_Click(sender As Object, e As EventArgs) Handles Button_DS2246_AssignShelfId.Click

        If ComboBox_Controllers.SelectedValue Is Nothing Then Exit Sub
        AssignShelfIdsForDS2246()

    End Sub

    ''' <summary>
    ''' A shelf ID change cannot affect slot collisions, so only the view is refreshed.
    ''' </summary>
    Private Sub NumericUpDown_DS2246_ShelfId_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown_DS2246_ShelfId_1.ValueChanged, NumericUpDown_DS2246_ShelfId_2.ValueChanged, NumericUpDown_DS2246_ShelfId_3.ValueChanged, NumericUpDown_DS2246_ShelfId_4.ValueChanged, NumericUpDown_DS2246_ShelfId_5.ValueChanged, NumericUpDown_DS2246_ShelfId_6.ValueChanged, NumericUpDown_DS2246_ShelfId_7.ValueChanged, NumericUpDown_DS2246_ShelfId_8.ValueChanged, NumericUpDown_DS2246_ShelfId_9.ValueChanged, NumericUpDown_DS2246_ShelfId_10.ValueChanged

        Me.updateMe()

    End Sub

    ''' <summary>
    ''' When the cluster already has DS2246 stacks, the ten shelf-ID controls get consecutive IDs
    ''' starting at (existing stack count + 1) × 10, capped at 98. With no such stacks the controls
    ''' are left as they are.
    ''' </summary>
    Private Sub AssignShelfIdsForDS2246()

        If ComboBox_Controllers.SelectedValue Is Nothing Then Exit Sub
        Dim baseId As Integer = 1
        ' The filter is a DataTable.Select expression built by joining the selected controller
        ' value and the stack type into one string.
        If FilerDS.ShelfStack.Select("ClusterId = " & ComboBox_Controllers.SelectedValue & " And StackType = '" & "DS2246" & "'").Length > 0 Then
            ' Example: two existing stacks give a base of 30, so the shelves get IDs 30 to 39.
            ' With eight stacks, shelves 1 to 9 get 90 to 98, and shelf 10 also gets 98 because of
            ' the cap.
            baseId = ((FilerDS.ShelfStack.Select("ClusterId = " & ComboBox_Controllers.SelectedValue & " And StackType = '" & "DS2246" & "'").Length) + 1) * 10
            If baseId > 98 Then baseId = 98
            For i As Integer = 1 To 10
                Me.ShelfId_DS2246(i).Value = baseId
                baseId += 1
                If baseId > 98 Then baseId = 98
            Next
        End If

    End Sub

    ''' <summary>
    ''' Resets all ten DS2246 rows to defaults: no disk type, 24 disks, cabinet 1, slot startOffSet,
    ''' shelf label "0" and third-party cabinet "1". It then reassigns shelf IDs. Clearing each disk
    ''' type also fires the combo handler and its collision check.
    ''' </summary>
    Private Sub clearDiskTypes_DS2246()
        For i As Integer = 1 To 10
            Me.DiskTypes_DS2246(i).SelectedIndex = -1
            Me.DiskCounts_DS2246(i).Value = 24
            Me.CabinetNumbers_DS2246(i).Value = 1
            Me.CabinetSlots_DS2246(i).Value = startOffSet
            lblShelfId_DS2246(i).Text = "0"
            ThirdPartyCabinetNumbers_DS2246(i).Text = "1"
        Next
        AssignShelfIdsForDS2246()
    End Sub

    Private Sub Button_DS2246_ClearDiskTypes_Click(sender As Object, e As EventArgs) Handles Button_DS2246_ClearDiskTypes.Click

        clearDiskTypes_DS2246()

    End Sub

    ''' <summary>
    ''' Validates the form, then either creates a new stack with its shelves (updateMode 1) or
    ''' replaces every shelf of the stack being edited (updateMode 0 with currentStackID above 0).
    ''' It then resets the form and commits the table changes.
    ''' </summary>
    Private Sub Button_DS2246_AddStack_Click(sender As System.Object, e As System.EventArgs) Handles Button_DS2246_AddStack.Click

        Dim NewDiskShelf As FilerDataSet.DiskShelfRow
        Try

            If ComboBox_Controllers.SelectedItem Is Nothing Then
                ErrorProvider1.SetError(ComboBox_Controllers, "Choose a filer.")
                Exit Sub
            End If
            Dim clusterID As Integer = CInt(ComboBox_Controllers.SelectedValue)
            Dim system As FilerDataSet.StorageSystemRow = FilerDS.StorageSystem.FindByClusterID(clusterID)
            ' Shelf 1 must have a disk type, so every saved stack has at least one shelf.
            If Me.ComboBox_DS2246_DiskType_1.SelectedItem Is Nothing Then
                ErrorProvider1.SetError(ComboBox_DS2246_DiskType_1, "Shelf ID 1 MUST be defined.  Please choose a disk type for Shelf ID 1.")
                Exit Sub
            End If
            ' updateMode is passed as a SaveMode. In edit mode the limit check leaves out the
            ' stack being replaced, so its own shelves are not counted twice.
            If Not (CheckMaxShelfCount(updateMode, "DS2246", system)) Then Exit Sub

            Dim StackTypeNumber As Integer = 10
            Dim sStackType As String = "DS2246"
            Dim NewLocation As String = "A"
            Dim sIOM As String = "IOM6"
            Dim IsThirdParyAllreadyChecked As Boolean = False
            Dim IsIsiolationAllreadyChecked As Boolean = False
            Dim DS4243Stack As FilerDataSet.ShelfStackRow
            ' Cabinet numbers are read before any row is added or deleted, so a cabinet text that
            ' is not a number, or a value out of range, fails the save with the tables unchanged.
            Dim cabinetValues(StackTypeNumber) As UShort
            For i As Integer = 1 To StackTypeNumber
                If Me.DiskTypes_DS2246(i).SelectedItem IsNot Nothing Then cabinetValues(i) = Convert.ToUInt16(If(IsGaldaLorCabinet, CabinetNumbers_DS2246(i).Value, CInt(ThirdPartyCabinetNumbers_DS2246(i).Text)))
            Next
            If (updateMode = 1) Then
                DS4243Stack = FilerDS.ShelfStack.NewShelfStackRow
                DS4243Stack.StackType = sStackType
                DS4243Stack.ClusterID = clusterID
                ' The stack number comes from helper.getNextStackNumberInCluster for this cluster.
                DS4243Stack.StackNumber = helper.getNextStackNumberInCluster(clusterID)
                DS4243Stack.LocationAB = NewLocation
                ' The stack row is added before its shelves, because each shelf row is created
                ' with this stack as its parent.
                FilerDS.ShelfStack.AddShelfStackRow(DS4243Stack)
                For i As Integer = 1 To StackTypeNumber
                    If Me.DiskTypes_DS2246(i).SelectedItem IsNot Nothing Then

                        Dim sShelfModel As String = "DS2246"
                        ' The cabinet was read above. Slot, shelf ID and disk count go through
                        ' Convert.ToUInt16, so negative values throw into the Catch. Rows with no
                        ' disk type are skipped.
                        NewDiskShelf = FilerDS.DiskShelf.AddDiskShelfRow(sShelfModel, cabinetValues(i), Convert.ToUInt16(CabinetSlots_DS2246(i).Value), Convert.ToUInt16(ShelfId_DS2246(i).Value), Convert.ToUInt16(DiskCounts_DS2246(i).Value), DiskTypes_DS2246(i).SelectedItem.ToString(), "", "", sIOM, False, DS4243Stack, system)

                    End If
                Next

            ElseIf (updateMode = 0) AndAlso (currentStackID > 0) Then
                DS4243Stack = FilerDS.ShelfStack.FindByStackID(currentStackID)
                ' Only a stack already typed DS2246 can be edited through this form. Any other
                ' stack type is refused with a message and nothing changes.
                If Not DS4243Stack.StackType = "DS2246" Then
                    MsgBox("A DS14/DS2246 shelf is not allowed to change to DS4243 shelf! You can only delete the DS14/DS2246 stack, and then add a new DS4243 Stack.")
                    Exit Sub
                End If
                DS4243Stack.LocationAB = NewLocation
                DS4243Stack.StackType = sStackType

                ' Editing replaces all shelves. The AcceptChanges call on DiskShelf after the new
                ' shelves are built removes the deleted rows from the table outright, so a later
                ' save does not see them as pending deletions.
                For Each ds As FilerDataSet.DiskShelfRow In DS4243Stack.GetDiskShelfRows
                    ds.Delete()
                Next ds
                For i As Integer = 1 To 10
                    Dim sShelfModel As String = ""
                    ' Empty rows are skipped, so gaps between chosen shelves leave no shelf rows.
                    If Me.DiskTypes_DS2246(i).SelectedItem Is Nothing Then
                        Continue For
                    Else
                        If Me.DiskTypes_DS2246(i).SelectedItem IsNot Nothing Then
                            sShelfModel = "DS2246"
                        End If
                        NewDiskShelf = FilerDS.DiskShelf.AddDiskShelfRow(sShelfModel, cabinetValues(i), Convert.ToUInt16(CabinetSlots_DS2246(i).Value), Convert.ToUInt16(ShelfId_DS2246(i).Value), Convert.ToUInt16(DiskCounts_DS2246(i).Value), DiskTypes_DS2246(i).SelectedItem.ToString(), "", "", sIOM, False, DS4243Stack, system)
                    End If
                Next
            End If

            ' Both save paths end here. The form is cleared and leaves edit mode. Shelf IDs are
            ' then reassigned, now counting the new stack, so the next DS2246 stack starts ten IDs
            ' higher.
            clearDiskTypes_DS2246()
            currentStackID = -1
            updateMode = 3
            Me.updateSaveMode()
            AssignShelfIdsForDS2246()
            ' Committing both tables makes the new stack and shelves the baseline for later
            ' RowState checks.
            Me.FilerDS.ShelfStack.AcceptChanges()
            Me.FilerDS.DiskShelf.AcceptChanges()
            UpdateRAWSpace()
        Catch ex As Exception
            ' Any exception inside the Try, including a bad cabinet text or an out-of-range UInt16
            ' value, ends in this one generic message.
            MessageBox.Show("Unable to save the Stack, Save the project, Close and reopen. If the problem persists, please contact Synergy support team")
        End Try
        ' Updated is raised after the Try, so listeners are notified even when a validation Exit
        ' Sub inside the Try or a failure occurred.
        RaiseEvent Updated(Me, Nothing)

    End Sub

    ''' <summary>
    ''' Mode decides whether the count of existing DS4243 SSD shelves includes the stack being
    ''' edited. The method returns False with a message when any DS4243 row has a type containing
    ''' "SSD" and any row has a type containing "SAS" or "SATA".
    ''' </summary>
    Private Function CheckSSDDriveExistsAndValidateIt(ByVal Mode As ASPEN_Util.SaveMode) As Boolean

        Dim SSDExists As Integer
        If Mode = ASPEN_Util.SaveMode.NewStack Then
            SSDExists = FilerDS.DiskShelf.Select("ShelfModel = 'DS4243 SSD'").Length
        Else
            SSDExists = FilerDS.DiskShelf.Select("ShelfModel = 'DS4243 SSD' And StackId <> " & currentStackID).Length
        End If

        For ShelfID As Integer = 1 To 10
            ' The match is a plain substring test on the drive name, so any name containing "SSD"
            ' counts as an SSD drive.
            If Me.DiskTypes_DS4243(ShelfID).SelectedItem IsNot Nothing AndAlso Me.DiskTypes_DS4243(ShelfID).SelectedItem.ToString.Contains("SSD") Then
                For ShelfID2 As Integer = 1 To 10
                    If Me.DiskTypes_DS4243(ShelfID2).SelectedItem Is Nothing Then
                        ' no action in this case
                    ElseIf Me.DiskTypes_DS4243(ShelfID2).SelectedItem.ToString.Contains("SAS") Or Me.DiskTypes_DS4243(ShelfID2).SelectedItem.ToString.Contains("SATA") Then
                        MessageBox.Show("DS4243 shelves with SSD cannot be mixed with other disk models in the same stack", "Can not mix")
                        Return False
                    End If
                Next

            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Adds the platform's existing shelves of this model to the shelves chosen in the form, then
    ''' compares the total with the limit for the model and ONTAP version. When editing, the stack
    ''' being edited is left out of the existing count.
    ''' </summary>
    Private Function CheckMaxShelfCount(ByVal Mode As ASPEN_Util.SaveMode, ByVal ShelfName As String, system As FilerDataSet.StorageSystemRow) As Boolean

        Dim currentShelfSize As Integer
        If Mode = ASPEN_Util.SaveMode.NewStack Then
            ' Contains matching means a ShelfName such as "DS4243" also counts rows whose model is
            ' "DS4243 SSD".
            currentShelfSize = system.GetDiskShelfRows.Where(Function(d) d.ShelfModel.Contains(ShelfName)).Select(Function(d) d).Count
        Else
            currentShelfSize = system.GetDiskShelfRows.Where(Function(d) d.ShelfModel.Contains(ShelfName) And d.StackID <> currentStackID).Select(Function(d) d).Count
        End If
        Dim MaxShelves As Integer = 0
        Try
            ' If the limit lookup throws, the platform and OS pair is treated as invalid and the
            ' save is refused.
            MaxShelves = SynergyDataManager.getInstance.getMaxShelfCount(Model, OntapVersion, ShelfName)
        Catch ex As Exception
            MsgBox(ASPEN_Util.GetInvalidPlatformOSCombinationMessage(Model, OntapVersion), _
                  MsgBoxStyle.OkOnly, ASPEN_Util.GetInvalidPlatformOSCombinationTitle())
            Return False
        End Try

        For ShelfId As Integer = 1 To 10
            ' DS14 shelf names only use the first six form rows.
            If ShelfName.Contains("DS14") And ShelfId > 6 Then Exit For
            ' Each form row with a selection adds one shelf. For example, a limit of 10 with 6
            ' shelves already on the system and 5 chosen gives 11, so the save is refused.
            If (Not getComboBox(ShelfName, ShelfId).SelectedItem Is Nothing) Then
                Dim DiskModel As String = getComboBox(ShelfName, ShelfId).SelectedItem
                currentShelfSize += 1
            End If

        Next

        If currentShelfSize > MaxShelves Then

            MessageBox.Show(Model & " + " & OntapVersion & " only supports a maximum of " & MaxShelves & " " & ShelfName & " Shelves. No more " & ShelfName & " shelves can be added to this controller", "Maximum Shelf Count Reached")
            Return False

        End If

        Return True

    End Function

    ''' <summary>
    ''' Maps a shelf model name to that model's disk-type combo array. Both DS14 names share
    ''' DiskTypes. An unknown name returns a new empty ComboBox, which has nothing selected, so it
    ''' adds nothing to the count.
    ''' </summary>
    Private Function getComboBox(ByVal shelfName As String, ByVal index As Integer) As Windows.Forms.ComboBox
        Select Case shelfName
            Case "DS14-MK4-FC"
                Return Me.DiskTypes(index)
            Case "DS14-MK2-AT"
                Return Me.DiskTypes(index)
            Case "DS4243"
                Return Me.DiskTypes_DS4243(index)
            Case "DS2246"
                Return Me.DiskTypes_DS2246(index)
            Case "DS4486"
                Return Me.DiskTypes_DS4486(index)
            Case "DS4246"
                Return Me.DiskTypes_DS4246(index)
            Case Else
                Return New ComboBox
        End Select

    End Function

#End Region

#Region "Local - Sub-Routines - DS4486"

    ''' <summary>
    ''' Empties all ten DS4486 disk-type lists, then loads drive names for the selected system's
    ''' model and ONTAP version. Each name is added to every list, so all ten combos offer the same
    ''' items in the data view's order.
    ''' </summary>
    Private Sub FillDS4486Drives()

        For i As Long = 1 To 10
            Me.DiskTypes_DS4486(CInt(i)).Items.Clear()
        Next

        Try

            ' myDS4486DriveDV is stored as a field. Any exception while fetching or filling shows
            ' the invalid platform message, and the lists keep whatever was added before the
            ' failure.
            Me.myDS4486DriveDV = SynergyDataManager.getInstance.getDiskDriveDataViewByShelf(FilerDS.StorageSystem.FindByClusterID(CType(ComboBox_Controllers.SelectedValue, Integer)).Model, FilerDS.StorageSystem.FindByClusterID(CType(ComboBox_Controllers.SelectedValue, Integer)).ONTAPVersion, "DS4486")
            Dim tableDS2246 As DataTable = myDS4486DriveDV.ToTable
            For Each row As DataRow In tableDS2246.Rows
                For i As Long = 1 To 10
                    Me.DiskTypes_DS4486(CInt(i)).Items.Add(row.Item("SDS_DriveName"))
                Next
            Next

        Catch ex As Exception
            MsgBox(ASPEN_Util.GetInvalidPlatformOSCombinationMessage(Model, OntapVersion), _
                                         MsgBoxStyle.OkOnly, ASPEN_Util.GetInvalidPlatformOSCombinationTitle())
        End Try
    End Sub

    ''' <summary>
    ''' Resets all ten DS4486 rows to defaults: no disk type, 48 disks, cabinet 1 and slot
    ''' startOffSet. It also disables the cabinet minus button and then reassigns shelf IDs.
    ''' </summary>
    Private Sub clearDiskTypes_DS4486()
        For i As Integer = 1 To 10
            Me.DiskTypes_DS4486(i).SelectedIndex = -1
            Me.DiskCounts_DS4486(i).Value = 48
            Me.CabinetNumbers_DS4486(i).Value = 1
            Me.CabinetSlots_DS4486(i).Value = startOffSet
            lblShelfId_DS4486(i).Text = "0"
            ThirdPartyCabinetNumbers_DS4486(i).Text = "1"
        Next
        btnDS4486_CabinetMinus.Enabled = False
        Me.AssignShelfIdsForDS4486()
    End Sub

    ''' <summary>
    ''' Follows the same ID scheme as the DS2246 version, but counts only DS4486 stacks in the
    ''' cluster.
    ''' </summary>
    Private Sub AssignShelfIdsForDS4486()

        If ComboBox_Controllers.SelectedValue Is Nothing Then Exit Sub
        Dim baseId As Integer = 1
        If FilerDS.ShelfStack.Select("ClusterId = " & ComboBox_Controllers.SelectedValue & " And StackType = '" & "DS4486" & "'").Length > 0 Then
            baseId = ((FilerDS.ShelfStack.Select("ClusterId = " & ComboBox_Controllers.SelectedValue & " And StackType = '" & "DS4486" & "'").Length) + 1) * 10
            If baseId > 98 Then baseId = 98
            For i As Integer = 1 To 10
                Me.ShelfId_DS4486(i).Value = baseId
                baseId += 1
                If baseId > 98 Then baseId = 98
            Next
        End If

    End Sub

    ''' <summary>
    ''' Lays out DS4486 shelves downward from the top of the cabinet, four units apart. The partner
    ''' controller is checked before the primary, and the counter steps down one unit until it
    ''' collides with neither.
    ''' </summary>
    Private Sub btnDS4486_CabinetTop_Click(sender As System.Object, e As System.EventArgs) Handles btnDS4486_CabinetTop.Click

        If Me.ComboBox_Controllers.SelectedIndex = -1 Then Exit Sub

        Dim iCabinet1 As Integer
        Dim iSlot1 As Integer
        Dim iCabinet2 As Integer
        Dim iSlot2 As Integer
        Dim oSys As FilerDataSet.StorageSystemRow = FilerDS.StorageSystem.FindByClusterID(CType(ComboBox_Controllers.SelectedValue, Integer))
        iCabinet1 = CInt(FilerDS.Filer.FindByFilerID(oSys.PrimaryFilerID).Cabinet)
        iSlot1 = CInt(FilerDS.Filer.FindByFilerID(oSys.PrimaryFilerID).CabinetSlot)
        iCabinet2 = -1
        iSlot2 = -1
        If oSys.Clustered Then
            iCabinet2 = CInt(FilerDS.Filer.FindByFilerID(oSys.PartnerFilerID).Cabinet)
            iSlot2 = CInt(FilerDS.Filer.FindByFilerID(oSys.PartnerFilerID).CabinetSlot)
        End If
        Dim NextStack As Boolean = False
        Dim sCabinetNumber As Long = 40
        'Get the rack count for the controller
        Dim RackUnit As Long = helper.GetControllerRackUnits(Model)

        ' With the start offset option set to 1 the first shelf starts at 41 instead of 40. After
        ' a wrap, the counter always restarts at 40.
        If SDS_Globals.ASPEN_Settings("OptionCabinetStartOffset") = 1 Then sCabinetNumber = 41
        Dim DS4486RackUnits As Integer = 4

        For i As Long = 1 To 10
            If NextStack Then
                CabinetNumbers_DS4486(i).Value = CabinetNumbers_DS4486(1).Value + 1
            End If
            Do
                If oSys.Clustered Then
                    Do While ASPEN_Util.CabinetCollision(Me.CabinetNumbers_DS4486(i).Value, sCabinetNumber, DS4486RackUnits, iCabinet2, iSlot2, RackUnit)
                        sCabinetNumber = sCabinetNumber - 1
                    Loop
                End If
                Do While ASPEN_Util.CabinetCollision(Me.CabinetNumbers_DS4486(i).Value, sCabinetNumber, DS4486RackUnits, iCabinet1, iSlot1, RackUnit)
                    sCabinetNumber = sCabinetNumber - 1
                Loop
            Loop While oSys.Clustered AndAlso ASPEN_Util.CabinetCollision(Me.CabinetNumbers_DS4486(i).Value, sCabinetNumber, DS4486RackUnits, iCabinet2, iSlot2, RackUnit)
            ' Example with offset 0 and no collisions: shelf 1 gets slot 40, shelf 2 gets 36, and
            ' so on down to 4 for shelf 10, leaving the counter at 0.
            CabinetSlots_DS4486(i).Value = sCabinetNumber
            sCabinetNumber = sCabinetNumber - DS4486RackUnits
            ' The counter wraps only once it goes below 0. After that, the remaining shelves
            ' restart at 40 in the cabinet after shelf 1's cabinet.
            If sCabinetNumber < 0 Then
                sCabinetNumber = 40
                NextStack = True
            End If
        Next

    End Sub

#End Region

End Class
