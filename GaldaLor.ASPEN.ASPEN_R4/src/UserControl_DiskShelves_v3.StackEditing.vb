#Region "Imports"
Imports CalreRix
Imports GaldaLor.Synergy.Plugin.Interfaces
Imports CalreRix.ASPEN_Util
Imports CalreRix.RDSPopulateHelper
Imports CalreRix.SDSBaseUserControl
Imports CalreRix.ControlExtension
Imports Syncfusion.Windows.Forms.Tools
Imports System.Collections.Generic

#End Region

Partial Public Class UserControl_DiskShelves_v3
    Inherits SDSBaseUserControl

#Region "Button Clicks - Add Shelf, Clear Stack Info, Clear Shelf?"
    ''' <summary>
    ''' Saves the DS14 stack described on the first tab. It checks the filer, the shelf 1 disk type,
    ''' the stack type and the shelf limit, then acts on updateMode: Add_New_After_Save adds a new
    ''' ShelfStack row with its shelves, and No_Edit_Add rebuilds the shelves of the stack being
    ''' edited. Any other mode saves nothing but still resets the form. Updated is raised after a
    ''' finished save, but not after a caught exception or the validation Exit Sub returns.
    ''' </summary>
    Private Sub Button_AddStack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_AddStack.Click
        Try
            '''''''''''''''''''''''''''
            '1 Get information from Utility
            '   1.1 Get cluster ID
            '   1.2 Get stack type based on old, VS new DS14
            '   1.3 Get current MAX Shelf count
            '2. Perform valiation
            '   2.1 System can handle the shelf we wish to add.
            '3. Determine Next Stack Number for the cluster
            '4. Save
            ''''''''''''''''''''''''''''
            '1 Get information from Utility
            '   1.1 Get cluster ID
            If ComboBox_Controllers.SelectedItem Is Nothing Then
                ' The ErrorProvider mark stays on the combo box until updateMe clears all marks on
                ' the next user edit.
                ErrorProvider1.SetError(ComboBox_Controllers, "Choose a filer.")
                Exit Sub
            End If
            ' SelectedValue holds the cluster ID bound to the combo and is converted late-bound to
            ' Integer.
            Dim clusterid As Integer = ComboBox_Controllers.SelectedValue

            ' FindByClusterID returns Nothing when no row has this key. fas is passed on as it is
            ' to the shelf-count check, the disk-count check and every new shelf row.
            Dim fas As FilerDataSet.StorageSystemRow = FilerDS.StorageSystem.FindByClusterID(clusterid)

            ' Only shelf 1 is required. Shelves 2 and up are saved only when they have a disk
            ' type, so gaps are allowed, for example shelves 1, 2 and 5.
            If ComboBox_DiskType_1.SelectedItem Is Nothing Then
                ErrorProvider1.SetError(ComboBox_DiskType_1, "Shelf ID 1 MUST be defined.  Please choose a disk type for Shelf ID 1.")
                Exit Sub
            End If
            '   1.2 Get stack type based on old, VS new DS14
            '   1.3 Get current MAX Shelf count
            Dim InterconnectType As String
            Dim shelfType As String
            Dim stackTypeStr As String
            ' One radio button sets three strings together: the shelf type and interconnect stored
            ' on each DiskShelf row, and the stack type stored on the ShelfStack row.
            ' populateStackInfo matches the exact texts "DS14 ATA" and "DS14 FC", so these must
            ' stay in step.
            If RadioButton_ATA.Checked Then
                InterconnectType = "AT-FCX"
                shelfType = "DS14-MK2-AT"
                stackTypeStr = "DS14 ATA"
            ElseIf RadioButton_FC.Checked Then
                InterconnectType = "ESH4"
                shelfType = "DS14-MK4-FC"
                stackTypeStr = "DS14 FC"
            Else
                ' The mark goes on the group box because neither radio button inside it is
                ' checked.
                ErrorProvider1.SetError(GroupBox_StackType, "Stack Type must be defined. Please select stack type")
                Exit Sub
            End If

            '2. Perform validation
            '   2.1 System can handle the shelf we wish to add.

            If Me.CheckMaxShelfCount(updateMode, shelfType, fas) = False Then
                Exit Sub
            End If
            ' diskTypeInt is the number of form rows read on save: 2 when isFMC, otherwise 6. When
            ' isFMC is set, shelves 3 to 6 are ignored even if filled in.
            Dim diskTypeInt As Integer
            If isFMC = True Then
                diskTypeInt = 2
            Else
                diskTypeInt = 6
            End If

            ' The location defaults to A and becomes B only when that radio button is checked.
            Dim locationAB As String = "A"
            If RadioButton_Location_B.Checked Then
                locationAB = "B"
            End If

            ' Cabinet numbers are read before any row is added or deleted, so a third-party cabinet
            ' text that is not a number fails the save with the tables unchanged. If evaluates only
            ' the chosen argument, so ThirdPartyCabinetNumbers(i).Text is converted only when the
            ' third-party cabinet is used.
            Dim cabinetValues(diskTypeInt) As UShort
            For i As Integer = 1 To diskTypeInt
                If DiskTypes(i).SelectedItem IsNot Nothing Then cabinetValues(i) = CUShort(If(IsGaldaLorCabinet, CabinetNumbers(i).Value, CInt(ThirdPartyCabinetNumbers(i).Text)))
            Next

            '3. Determine Next Stack Number for the cluster
            If updateMode = ASPEN_Util.SaveMode.Add_New_After_Save Then
                If isFMC = True Then
                    Dim disknum As Object
                    disknum = 0
                    ' Disks are summed only over shelves that have a disk type. For example, shelf
                    ' 1 with 14 disks and shelf 2 with 10 gives 24, which CanDisksAddedToFMC then
                    ' judges for fas.
                    For i As Integer = 1 To diskTypeInt
                        If (DiskTypes(i).SelectedItem IsNot Nothing) Then
                            disknum += DiskCounts(i).Value
                        End If
                    Next
                    If CanDisksAddedToFMC(fas, CInt(disknum)) = False Then
                        ' Nothing has been written at this point, so refusing here leaves the
                        ' tables unchanged.
                        MsgBox("Total number of Disks exceed maximum number of disks Fabric MC can support. Disk shelves can not be added!")
                        Exit Sub
                    End If
                End If

                ' The stack row is added before its shelves because each AddDiskShelfRow call
                ' takes it as the parent row.
                Dim stack As FilerDataSet.ShelfStackRow = FilerDS.ShelfStack.NewShelfStackRow
                stack.StackType = stackTypeStr
                stack.ClusterID = clusterid
                ' CShort throws OverflowException for a number above 32767, and that exception
                ' ends in the Catch below.
                stack.StackNumber = CShort(helper.getNextStackNumberInCluster(clusterid))
                stack.LocationAB = locationAB
                FilerDS.ShelfStack.AddShelfStackRow(stack)

                Dim shelfrow As FilerDataSet.DiskShelfRow
                For i As Integer = 1 To diskTypeInt
                    If (DiskTypes(i).SelectedItem IsNot Nothing) Then
                        ' The shelf ID is the loop index i, so a shelf keeps its form position,
                        ' which populateStackInfo later uses to place it.
                        shelfrow = FilerDS.DiskShelf.AddDiskShelfRow(shelfType, cabinetValues(i), CUShort(CabinetSlots(i).Value), CUShort(i), CUShort(DiskCounts(i).Value), DiskTypes(i).SelectedItem.ToString, "", "", InterconnectType, False, stack, fas)

                    End If
                Next
            ElseIf updateMode = ASPEN_Util.SaveMode.No_Edit_Add Then
                'If currentStackID is greater than zero, then we are editing an existing stack.
                If currentStackID > 0 Then
                    ' currentStackID was set by populateStackInfo. This branch edits that stack in
                    ' place rather than adding one.
                    Dim stack As FilerDataSet.ShelfStackRow = FilerDS.ShelfStack.FindByStackID(currentStackID)
                    ' Stacks of these four types are edited on their own tabs. This button refuses
                    ' to turn them into DS14 and leaves the stack unchanged.
                    If stack.StackType = "DS4243" Or stack.StackType = "DS2246" Or stack.StackType = "DS4486" Or stack.StackType = "DS4246" Then
                        MsgBox("A DS4243/DS2246/DS4486/DS4246 stack is not allowed to change to DS14 stack! You can only delete the DS4243/DS2246/DS4486/DS4246 stack, and then add a new DS14 stack.")
                        Exit Sub
                    End If
                    '4. Save
                    'Delete existing shelves
                    stack.LocationAB = locationAB
                    ' The type may switch between ATA and FC here, because every shelf is rebuilt
                    ' below with the new shelf type and interconnect.
                    stack.StackType = stackTypeStr
                    ' Editing deletes and recreates: all old shelf rows are deleted, then new rows
                    ' are built from the form, so the shelves get new row identities.
                    Dim drs As FilerDataSet.DiskShelfRow() = stack.GetDiskShelfRows()
                    For Each ds As FilerDataSet.DiskShelfRow In drs
                        ds.Delete()
                    Next

                    Dim shelfRow As FilerDataSet.DiskShelfRow
                    For i As Integer = 1 To diskTypeInt
                        If (DiskTypes(i).SelectedItem IsNot Nothing) Then
                            shelfRow = FilerDS.DiskShelf.AddDiskShelfRow(shelfType, cabinetValues(i), CUShort(CabinetSlots(i).Value), CUShort(i), CUShort(DiskCounts(i).Value), DiskTypes(i).SelectedItem.ToString, "", "", InterconnectType, False, stack, fas)

                        End If
                    Next
                    ' Once the new rows are built, AcceptChanges on the DiskShelf table removes the
                    ' deleted rows instead of keeping them in Deleted state. It also commits any
                    ' other pending changes in that table.
                    FilerDS.DiskShelf.AcceptChanges()
                End If
            End If
            ' The DS14 tab is cleared and both stack-type buttons are unchecked, so a second click
            ' cannot save the same stack twice without a type being picked again.
            resetDiskShelfStackGroupBox()
            'Set current Stack ID to -1 because you are now out of edit mode.
            currentStackID = -1

            ' updateSaveMode on the next line moves this straight on to Add_New_After_Save, so the
            ' next save adds a new stack.
            updateMode = ASPEN_Util.SaveMode.Add_Something_New
            'Update save button and other buttons
            updateSaveMode()

            ' Both tables are committed, so the rows just written go from Added or Modified to
            ' Unchanged.
            FilerDS.ShelfStack.AcceptChanges()
            FilerDS.DiskShelf.AcceptChanges()

            ' The raw capacity figure is refreshed only after the new rows are in the tables.
            UpdateRAWSpace()
        Catch ex As Exception
            ' Any failure ends here: a cast error, a range error or a Nothing row. A bad cabinet
            ' text fails before any row is added or deleted, so the tables stay as they were.
            MessageBox.Show("Unable to save the Stack, Save the project, Close and reopen. If the problem persists, please contact Synergy support team")
            Exit Sub
        End Try

        RaiseEvent Updated(Me, Nothing)
    End Sub

    ''' <summary>
    ''' Together with the cleared shelves, the unchecked radio buttons make Button_AddStack refuse
    ''' to save until a stack type is chosen again.
    ''' </summary>
    Private Sub resetDiskShelfStackGroupBox()
        clearDiskTypes()
        RadioButton_FC.Checked = False
        RadioButton_ATA.Checked = False
    End Sub

    ''' <summary>
    ''' Returns each DS14 shelf row to its defaults: no disk type, 14 disks, cabinet 1, slot
    ''' startOffSet and third-party cabinet "1". Changing these values raises the controls' change
    ''' events, so any handlers attached to them run during the reset.
    ''' </summary>
    Private Sub clearDiskTypes()

        'Clear the form
        'Shelf ID 1 - 6
        For i As Integer = 1 To 6
            ' The loop always covers all six rows, whatever isFMC says.
            DiskTypes(i).SelectedIndex = -1
            DiskCounts(i).Value = 14
            CabinetNumbers(i).Value = 1
            CabinetSlots(i).Value = startOffSet
            ThirdPartyCabinetNumbers(i).Text = "1"
        Next
    End Sub

    ''' <summary>
    ''' Clears only the shelf fields. The stack type, location, currentStackID and updateMode keep
    ''' their values.
    ''' </summary>
    Private Sub Button_ClearDiskTypes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ClearDiskTypes.Click
        clearDiskTypes()

    End Sub

#End Region

#Region "Populate the page with existing stack information for editing"
    ''' <summary>
    ''' Public Sub populateStackInfo
    ''' Takes
    ''' StackID as Long as parameter
    ''' </summary>
    Public Sub populateStackInfo(ByVal stackid As Long)

        ' All five tabs are cleared first, so no values from a previously shown stack remain.
        ' isPopulating is set only after the clears, so change events raised by clearing are not
        ' flagged as loading.
        resetDiskShelfStackGroupBox()
        clearDiskTypes_DS4243()
        clearDiskTypes_DS2246()
        clearDiskTypes_DS4486()
        clearDiskTypes_DS4246()
        isPopulating = True

        'Set the current stack id variable
        currentStackID = stackid

        'Get the stack Row by finding it by stack ID.
        Dim stack As FilerDataSet.ShelfStackRow = FilerDS.ShelfStack.FindByStackID(stackid)
        ' When the ID is not found the form stays cleared, but currentStackID keeps the unknown ID
        ' and the buttons below are still switched to edit.
        If Not (stack Is Nothing) Then
            'Set the combobox for the stack's associate cluster.
            ComboBox_Controllers.SelectedValue = stack.ClusterID
            ' The flags are reset before the Select, so only the matching type ends up True. DS14
            ' types set no flag and check a radio button instead. An unknown StackType leaves
            ' every flag False and no radio checked, and is shown on the DS14 tab.
            IsDS4243 = False
            IsDS2246 = False
            IsDS4486 = False
            IsDS4246 = False

            Select Case stack.StackType

                    'Set the radio button for the stack type.
                Case "DS14 ATA"
                    RadioButton_ATA.Checked = True
                Case "DS14 FC"
                    RadioButton_FC.Checked = True
                Case "DS4243"
                    IsDS4243 = True
                Case "DS2246"
                    IsDS2246 = True
                Case "DS4486"
                    IsDS4486 = True
                Case "DS4246"
                    IsDS4246 = True
            End Select

            If IsDS4243 Then
                ' The tab index is tied to the type: 0 is DS14, 1 DS4243, 2 DS2246, 3 DS4486 and 4
                ' DS4246. The tab order of TabControlAdv1 must match this.
                TabControlAdv1.SelectedTab = TabControlAdv1.TabPages(1)
            ElseIf IsDS2246 Then
                TabControlAdv1.SelectedTab = TabControlAdv1.TabPages(2)
            ElseIf IsDS4486 Then
                TabControlAdv1.SelectedTab = TabControlAdv1.TabPages(3)
            ElseIf IsDS4246 Then
                TabControlAdv1.SelectedTab = TabControlAdv1.TabPages(4)
            Else
                TabControlAdv1.SelectedTab = TabControlAdv1.TabPages(0)
            End If
            'Get existing disk shelf information
            Dim drs As FilerDataSet.DiskShelfRow() = FilerDS.DiskShelf.Select("stackid=" & stackid)
            ' tabCount fills the non-DS14 tabs by position in read order, so those tabs keep the
            ' real ShelfID in ShelfId_ and its label. For example, shelves with IDs 3 and 7 fill
            ' rows 1 and 2 and show 3 and 7.
            Dim tabCount As Integer = 1
            For Each d As FilerDataSet.DiskShelfRow In drs
                Dim id As Integer = d.ShelfID

                If IsDS4486 Then
                    DiskTypes_DS4486(tabCount).SelectedItem = d.DiskType
                    ' The cabinet is applied only when it is at least the control's Minimum,
                    ' because setting a NumericUpDown below Minimum throws
                    ' ArgumentOutOfRangeException. A smaller value leaves the cleared cabinet in
                    ' both the numeric and the text control.
                    If d.Cabinet >= CabinetNumbers_DS4486(tabCount).Minimum Then

                        CabinetNumbers_DS4486(tabCount).Value = d.Cabinet
                        ThirdPartyCabinetNumbers_DS4486(tabCount).Text = CStr(d.Cabinet)

                    End If
                    ' The slot and the disk count are assigned without a range check. A value
                    ' outside the control's Minimum and Maximum raises
                    ' ArgumentOutOfRangeException, which this method does not catch.
                    CabinetSlots_DS4486(tabCount).Value = d.CabinetSlot
                    DiskCounts_DS4486(tabCount).Value = d.Disks
                    ShelfId_DS4486(tabCount).Value = id

                    lblShelfId_DS4486(tabCount).Text = id
                    tabCount += 1
                ElseIf IsDS2246 Then
                    DiskTypes_DS2246(tabCount).SelectedItem = d.DiskType
                    ' Same guard as for DS4486: a cabinet below Minimum keeps the cleared value
                    ' rather than throwing.
                    If d.Cabinet >= CabinetNumbers_DS2246(tabCount).Minimum Then

                        CabinetNumbers_DS2246(tabCount).Value = d.Cabinet
                        ThirdPartyCabinetNumbers_DS2246(tabCount).Text = CStr(d.Cabinet)

                    End If
                    CabinetSlots_DS2246(tabCount).Value = d.CabinetSlot
                    DiskCounts_DS2246(tabCount).Value = d.Disks
                    ShelfId_DS2246(tabCount).Value = id

                    lblShelfId_DS2246(tabCount).Text = id
                    tabCount += 1
                ElseIf IsDS4243 Then
                    DiskTypes_DS4243(tabCount).SelectedItem = d.DiskType
                    ' Same Minimum guard, applied to the DS4243 controls.
                    If d.Cabinet >= CabinetNumbers_DS4243(tabCount).Minimum Then

                        CabinetNumbers_DS4243(tabCount).Value = d.Cabinet
                        ThirdPartyCabinetNumbers_DS4243(tabCount).Text = CStr(d.Cabinet)

                    End If
                    CabinetSlots_DS4243(tabCount).Value = d.CabinetSlot
                    DiskCounts_DS4243(tabCount).Value = d.Disks
                    ShelfId_DS4243(tabCount).Value = id

                    lblShelfId_DS4243(tabCount).Text = id
                    tabCount += 1
                ElseIf IsDS4246 Then
                    DiskTypes_DS4246(tabCount).SelectedItem = d.DiskType
                    ' Same Minimum guard, applied to the DS4246 controls.
                    If d.Cabinet >= CabinetNumbers_DS4246(tabCount).Minimum Then

                        CabinetNumbers_DS4246(tabCount).Value = d.Cabinet
                        ThirdPartyCabinetNumbers_DS4246(tabCount).Text = CStr(d.Cabinet)

                    End If
                    CabinetSlots_DS4246(tabCount).Value = d.CabinetSlot
                    DiskCounts_DS4246(tabCount).Value = d.Disks
                    ShelfId_DS4246(tabCount).Value = id

                    lblShelfId_DS4246(tabCount).Text = id
                    tabCount += 1
                Else
                    ' DS14 shelves are placed by ShelfID rather than by read order. This matches
                    ' Button_AddStack, which saves each shelf's form row number 1 to 6 as its ID.
                    DiskTypes(id).SelectedItem = d.DiskType
                    If d.Cabinet >= CabinetNumbers(id).Minimum Then

                        CabinetNumbers(id).Value = d.Cabinet
                        ThirdPartyCabinetNumbers(id).Text = CStr(d.Cabinet)
                    End If
                    CabinetSlots(id).Value = d.CabinetSlot
                    DiskCounts(id).Value = d.Disks
                End If


            Next
            ' The location radio is set from LocationAB. A null or any value other than "B"
            ' selects A.
            If (IsDS4243 = False) Or (IsDS2246 = False) Or (IsDS4246 = False) Or (IsDS4486 = False) Then
                If Not stack.IsLocationABNull() = True AndAlso stack.LocationAB = "B" Then
                    RadioButton_Location_B.Checked = True
                Else
                    RadioButton_Location_A.Checked = True
                End If
            End If

        End If
        ' All five save buttons are labelled for editing. updateMode then goes straight to
        ' No_Edit_Add, so a save click with no further change already edits this stack instead of
        ' adding one.
        UpdateSaveButton(Button_AddStack, ASPEN_Util.SaveMode.Edit_Selected, SaveButtonAppendStr)
        UpdateSaveButton(Button_DS4243_AddStack, ASPEN_Util.SaveMode.Edit_Selected, SaveButtonAppendStr)
        UpdateSaveButton(Button_DS2246_AddStack, ASPEN_Util.SaveMode.Edit_Selected, SaveButtonAppendStr)
        UpdateSaveButton(btnDS4486_AddStack, ASPEN_Util.SaveMode.Edit_Selected, SaveButtonAppendStr)
        UpdateSaveButton(btnDS4246_AddStack, ASPEN_Util.SaveMode.Edit_Selected, SaveButtonAppendStr)
        updateMode = ASPEN_Util.SaveMode.No_Edit_Add
        ' SetStatus runs while currentStackID is still set, so the labels read "Editing Stack".
        SetStatus()
        ' Cleared last, so every control change made above counts as loading.
        isPopulating = False
    End Sub

#End Region

#Region "Changing Cabinet OR Slot OR Disk Count"
    ''' <summary>
    ''' Cabinet, slot and disk-count changes all recheck slot collisions, then go through updateMe,
    ''' which clears error marks and moves the save mode forward.
    ''' </summary>
    Private Sub NumericUpDown_Cabinet_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_Cabinet_1.ValueChanged, NumericUpDown_Cabinet_2.ValueChanged, NumericUpDown_Cabinet_3.ValueChanged, NumericUpDown_Cabinet_4.ValueChanged, NumericUpDown_Cabinet_5.ValueChanged, NumericUpDown_Cabinet_6.ValueChanged
        SlotCollisionCheck()
        updateMe()
    End Sub

    Private Sub NumericUpDown_Slot_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_Slot_1.ValueChanged, NumericUpDown_Slot_2.ValueChanged, NumericUpDown_Slot_3.ValueChanged, NumericUpDown_Slot_4.ValueChanged, NumericUpDown_Slot_5.ValueChanged, NumericUpDown_Slot_6.ValueChanged
        SlotCollisionCheck()
        updateMe()
    End Sub

    ''' <summary>
    ''' One handler serves the disk-count controls of all five tabs, so a change on any tab moves
    ''' the one shared updateMode.
    ''' </summary>
    Private Sub NumericUpDown_DiskCount_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_DiskCount_1.ValueChanged, NumericUpDown_DiskCount_2.ValueChanged,
                                                                                                                        NumericUpDown_DiskCount_3.ValueChanged, NumericUpDown_DiskCount_4.ValueChanged,
                                                                                                                        NumericUpDown_DiskCount_5.ValueChanged, NumericUpDown_DiskCount_6.ValueChanged,
                                                                                                                        NumericUpDown_DS4243_DiskCount_1.ValueChanged, NumericUpDown_DS4243_DiskCount_2.ValueChanged,
                                                                                                                        NumericUpDown_DS4243_DiskCount_3.ValueChanged, NumericUpDown_DS4243_DiskCount_4.ValueChanged,
                                                                                                                        NumericUpDown_DS4243_DiskCount_5.ValueChanged, NumericUpDown_DS4243_DiskCount_6.ValueChanged,
                                                                                                                        NumericUpDown_DS4243_DiskCount_7.ValueChanged, NumericUpDown_DS4243_DiskCount_8.ValueChanged,
                                                                                                                        NumericUpDown_DS4243_DiskCount_9.ValueChanged, NumericUpDown_DS4243_DiskCount_10.ValueChanged,
                                                                                                                        NumericUpDown_DS2246_DiskCount_1.ValueChanged, NumericUpDown_DS2246_DiskCount_2.ValueChanged,
                                                                                                                        NumericUpDown_DS2246_DiskCount_3.ValueChanged, NumericUpDown_DS2246_DiskCount_4.ValueChanged,
                                                                                                                        NumericUpDown_DS2246_DiskCount_5.ValueChanged, NumericUpDown_DS2246_DiskCount_6.ValueChanged,
                                                                                                                        NumericUpDown_DS2246_DiskCount_7.ValueChanged, NumericUpDown_DS2246_DiskCount_8.ValueChanged,
                                                                                                                        NumericUpDown_DS2246_DiskCount_9.ValueChanged, NumericUpDown_DS2246_DiskCount_10.ValueChanged,
                                                                                                                        nudDS4486_DiskCount_1.ValueChanged, nudDS4486_DiskCount_2.ValueChanged,
                                                                                                                        nudDS4486_DiskCount_3.ValueChanged, nudDS4486_DiskCount_4.ValueChanged,
                                                                                                                        nudDS4486_DiskCount_5.ValueChanged, nudDS4486_DiskCount_6.ValueChanged,
                                                                                                                        nudDS4486_DiskCount_7.ValueChanged, nudDS4486_DiskCount_8.ValueChanged,
                                                                                                                        nudDS4486_DiskCount_9.ValueChanged, nudDS4486_DiskCount_10.ValueChanged,
                                                                                                                        nudDS4246_DiskCount_1.ValueChanged, nudDS4246_DiskCount_2.ValueChanged,
                                                                                                                        nudDS4246_DiskCount_3.ValueChanged, nudDS4246_DiskCount_4.ValueChanged,
                                                                                                                        nudDS4246_DiskCount_5.ValueChanged, nudDS4246_DiskCount_6.ValueChanged,
                                                                                                                        nudDS4246_DiskCount_7.ValueChanged, nudDS4246_DiskCount_8.ValueChanged,
                                                                                                                        nudDS4246_DiskCount_9.ValueChanged,
                                                                                                                        nudDS4246_DiskCount_10.ValueChanged
        SlotCollisionCheck()
        updateMe()

    End Sub
#End Region

#Region "StartAddStack"
    ''' <summary>
    ''' Prepares an empty form for adding a stack to the given cluster. Clearing the controls raises
    ''' their change events, which can move updateMode on. Setting updateMode after the clears makes
    ''' Add_Something_New the final state.
    ''' </summary>
    Public Sub startAddStack(ByVal clusterid As Integer)

        'If we are in this state the currentStackID should always be -1.
        currentStackID = -1
        ComboBox_Controllers.SelectedValue = clusterid

        clearDiskTypes()
        clearDiskTypes_DS4243()
        clearDiskTypes_DS2246()
        clearDiskTypes_DS4486()
        clearDiskTypes_DS4246()

        updateMode = ASPEN_Util.SaveMode.Add_Something_New
        UpdateSaveButton(Button_AddStack, updateMode, SaveButtonAppendStr)
        UpdateSaveButton(Button_DS4243_AddStack, updateMode, SaveButtonAppendStr)
        UpdateSaveButton(Button_DS2246_AddStack, updateMode, SaveButtonAppendStr)
        UpdateSaveButton(btnDS4486_AddStack, updateMode, SaveButtonAppendStr)
        UpdateSaveButton(btnDS4246_AddStack, updateMode, SaveButtonAppendStr)
    End Sub
#End Region

#Region "Update Save Button and UpdateRAWSpace"

    ''' <summary>
    ''' Runs after a user edit. It removes all ErrorProvider marks left by earlier validation, then
    ''' moves the save mode forward.
    ''' </summary>
    Private Sub updateMe()
        ErrorProvider1.Clear()
        updateSaveMode()
    End Sub

    ''' <summary>
    ''' The mode only moves forward from the two starting states: Add_Something_New becomes
    ''' Add_New_After_Save, and Edit_Selected becomes No_Edit_Add. The later states stay as they
    ''' are. Button_AddStack saves only in those later states, so after startAddStack a click with
    ''' no change saves nothing.
    ''' </summary>
    Private Sub updateSaveMode()
        Select Case updateMode
            Case ASPEN_Util.SaveMode.Add_Something_New
                updateMode = ASPEN_Util.SaveMode.Add_New_After_Save
            Case ASPEN_Util.SaveMode.Edit_Selected
                updateMode = ASPEN_Util.SaveMode.No_Edit_Add
        End Select


        UpdateSaveButton(Button_AddStack, updateMode, SaveButtonAppendStr)
        UpdateSaveButton(Button_DS4243_AddStack, updateMode, SaveButtonAppendStr)
        UpdateSaveButton(Button_DS2246_AddStack, updateMode, SaveButtonAppendStr)
        UpdateSaveButton(btnDS4486_AddStack, updateMode, SaveButtonAppendStr)
        UpdateSaveButton(btnDS4246_AddStack, updateMode, SaveButtonAppendStr)

    End Sub
    ''' <summary>
    ''' Every disk-type change rechecks collisions. The mode and error marks are updated only when a
    ''' type is selected, so clearing a type to SelectedIndex -1 does not move the mode by itself.
    ''' sender is cast directly to ComboBox.
    ''' </summary>
    Private Sub ComboBox_DiskType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_DiskType_1.SelectedIndexChanged, ComboBox_DiskType_2.SelectedIndexChanged, ComboBox_DiskType_3.SelectedIndexChanged, ComboBox_DiskType_4.SelectedIndexChanged, ComboBox_DiskType_5.SelectedIndexChanged, ComboBox_DiskType_6.SelectedIndexChanged
        SlotCollisionCheck()
        Dim cb As System.Windows.Forms.ComboBox = sender
        If Not (cb.SelectedItem Is Nothing) Then
            updateMe()
        End If
    End Sub


#End Region

#Region "DataTable - myShelfStackTable - Commit and Delete Events"

    ''' <summary>
    ''' Rebuilds the stack list and port trees when a stack row of the displayed cluster is added or
    ''' changed. Rows for other clusters are ignored, and nothing runs while project.initializing is
    ''' set.
    ''' </summary>
    Private Sub myShelfStackTable_ShelfStackRowChanged(ByVal sender As Object, ByVal e As FilerDataSet.ShelfStackRowChangeEvent) Handles myShelfStackTable.ShelfStackRowChanged
        'this data table is for UI only - don't do anything if it is not from the UI
        If project.initializing Then
            Exit Sub
        End If
        'If the row is not being deleted, and not being committed then address it.
        If e.Action <> DataRowAction.Delete And e.Action <> DataRowAction.Commit Then
            If e.Row.ClusterID = ComboBox_Controllers.SelectedValue Then

                ListBox_StackList.Items.Clear()

                PopulateStackList()

                ' The visibility of the switch-port tree decides which trees are rebuilt. When it
                ' is visible, the cluster's switch ports are rebuilt. Otherwise the primary
                ' filer's initiator ports are rebuilt, plus the partner's when partnerID is not
                ' -1.
                If TreeViewAdv_SwitchPorts_A.Visible = True Then
                    populateSwitchPorts(e.Row.ClusterID)
                Else
                    populateInitPort(primaryID, TreeViewAdv_PrimaryInitPorts)

                    If partnerID > -1 Then
                        populateInitPort(partnerID, TreeViewAdv_PartnerInitPorts)
                    End If
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' After a stack is deleted, only the port trees are rebuilt, since the Deleting handler
    ''' already refreshed the stack list. Unlike the Changed handler, this one has no initializing
    ''' or cluster check.
    ''' </summary>
    Private Sub myShelfStackTable_ShelfStackRowDeleted(ByVal sender As Object, ByVal e As FilerDataSet.ShelfStackRowChangeEvent) Handles myShelfStackTable.ShelfStackRowDeleted

        If TreeViewAdv_SwitchPorts_A.Visible = True Then
            populateSwitchPorts(CInt(e.Row("ClusterID", DataRowVersion.Original)))
        Else
            populateInitPort(primaryID, TreeViewAdv_PrimaryInitPorts)

            If partnerID > -1 Then

                populateInitPort(partnerID, TreeViewAdv_PartnerInitPorts)
            End If
        End If

    End Sub

#End Region

#Region "DataTable - ShelfStackRowDeleting"

    ''' <summary>
    ''' Runs before the delete, while the row's ClusterID and StackID can still be read. If the
    ''' stack being edited is deleted, the form leaves edit mode and all tabs are cleared, so a
    ''' later save cannot target the removed ID. The mode is set to Add_New_After_Save, so the next
    ''' save adds a new stack.
    ''' </summary>
    Private Sub myShelfStackTable_ShelfStackRowdeleting(ByVal sender As Object, ByVal e As FilerDataSet.ShelfStackRowChangeEvent) Handles myShelfStackTable.ShelfStackRowDeleting
        'If the row is being deleted from the cluster that is currently displayed to the UI update the UI
        If e.Row.ClusterID = ComboBox_Controllers.SelectedValue Then
            'Check if the user is deleting the stack you are editing, if you are editing the stack you are about to delete,
            'Clear the Current Stack ID Variable
            If e.Row.StackID = currentStackID Then
                'Set currentStackID to -1
                currentStackID = -1
                'Clear diskshelfstack group box.
                clearDiskTypes()
                clearDiskTypes_DS4243()
                clearDiskTypes_DS2246()
                clearDiskTypes_DS4486()
                clearDiskTypes_DS4246()
                'You are no longer in edit mode.
                updateMode = ASPEN_Util.SaveMode.Add_New_After_Save
                'Update save button since the ID var has been cleared.
                UpdateSaveButton(Button_AddStack, updateMode, SaveButtonAppendStr)
                UpdateSaveButton(Button_DS4243_AddStack, updateMode, SaveButtonAppendStr)
                UpdateSaveButton(Button_DS2246_AddStack, updateMode, SaveButtonAppendStr)
                UpdateSaveButton(btnDS4486_AddStack, updateMode, SaveButtonAppendStr)
                UpdateSaveButton(btnDS4246_AddStack, updateMode, SaveButtonAppendStr)
            End If

            ' The list is rebuilt with the ID of the row about to go, because that row is still in
            ' the table at this point.
            ListBox_StackList.Items.Clear()
            PopulateStackList(e.Row.StackID)

        End If
    End Sub
#End Region

#Region "DataTable - myFilerPortTable - Commit Event"

    ''' <summary>
    ''' Only added port rows cause a refresh, and only the tree of the filer that owns the port,
    ''' primary or partner. Nothing runs while project.initializing is set.
    ''' </summary>
    Private Sub myFilerPortTable_RowChanged(ByVal sender As Object, ByVal e As FilerDataSet.FilerPortRowChangeEvent) Handles myFilerPortTable.FilerPortRowChanged
        'this data table is for UI only - don't do anything if it is not from the UI
        If project.initializing Then
            Exit Sub
        End If
        If (e.Action = DataRowAction.Add) Then
            If e.Row.FilerID = primaryID Then
                'Get the current shelf, if any, for this port/stack
                populateInitPort(primaryID, TreeViewAdv_PrimaryInitPorts)
            ElseIf e.Row.FilerID = partnerID Then
                'Get the current shelf, if any, for this port/stack)

                populateInitPort(partnerID, TreeViewAdv_PartnerInitPorts)
            End If
        End If
    End Sub

#End Region

#Region "Button_ClearShelf_Click"
    ''' <summary>
    ''' Finds the matching disk-type combo by name, so Button_ClearShelf3 maps to
    ''' ComboBox_DiskType_3, searched among GroupBox_Stack's direct children only. SelectedIndex -1
    ''' unsets the shelf so it is skipped on save, while its count, cabinet and slot keep their
    ''' values.
    ''' </summary>
    Private Sub Button_ClearShelf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ClearShelf1.Click, Button_ClearShelf2.Click, Button_ClearShelf3.Click, Button_ClearShelf4.Click, Button_ClearShelf5.Click, Button_ClearShelf6.Click
        Dim b As System.Windows.Forms.Button = sender
        Dim shelfName As Object = b.Name.Replace("Button_ClearShelf", "ComboBox_DiskType_")
        Dim cb As System.Windows.Forms.ComboBox = CType(GroupBox_Stack.Controls.Item(shelfName), System.Windows.Forms.ComboBox)
        cb.SelectedIndex = -1
        ' Called directly because the combo's own handler skips updateMe when the selection is
        ' empty.
        updateMe()
    End Sub
#End Region

#Region "Set Status / UpdateRAWSpace"
    ''' <summary>
    ''' All five tabs show the same status text, which is also set as each label's tooltip.
    ''' currentStackID of 0 or more means editing, for example "Status: Editing Stack2 on" plus the
    ''' cluster name. Nothing changes while no filer is selected.
    ''' </summary>
    Public Sub SetStatus()
        If Not (ComboBox_Controllers.SelectedItem Is Nothing) Then
            If currentStackID >= 0 Then
                Dim stack As FilerDataSet.ShelfStackRow = FilerDS.ShelfStack.FindByStackID(currentStackID)
                Label_Status.Text = "Status: Editing Stack" & stack.StackNumber & " on " & currentClusterName
                Label_DS4243_Status.Text = "Status: Editing Stack" & stack.StackNumber & " on " & currentClusterName
                Label_DS2246_Status.Text = "Status: Editing Stack" & stack.StackNumber & " on " & currentClusterName
                lblDS4486_Status.Text = "Status: Editing Stack" & stack.StackNumber & " on " & currentClusterName
                lblDS4246_Status.Text = "Status: Editing Stack" & stack.StackNumber & " on " & currentClusterName
            Else
                Label_Status.Text = "Status: Adding new Shelf Stack onto " & currentClusterName
                Label_DS4243_Status.Text = "Status: Adding new Shelf Stack onto " & currentClusterName
                Label_DS2246_Status.Text = "Status: Adding new Shelf Stack onto " & currentClusterName
                lblDS4486_Status.Text = "Status: Adding new Shelf Stack onto " & currentClusterName
                lblDS4246_Status.Text = "Status: Adding new Shelf Stack onto " & currentClusterName
            End If
            ToolTip1.SetToolTip(Label_Status, Label_Status.Text)
            ToolTip1.SetToolTip(Label_DS4243_Status, Label_DS4243_Status.Text)
            ToolTip1.SetToolTip(Label_DS2246_Status, Label_DS2246_Status.Text)
            ToolTip1.SetToolTip(lblDS4486_Status, lblDS4486_Status.Text)
            ToolTip1.SetToolTip(lblDS4246_Status, lblDS4246_Status.Text)
        End If
    End Sub

    ''' <summary>
    ''' Shows helper's formatted raw capacity for the selected cluster. The text box is left as it
    ''' is when no cluster is selected.
    ''' </summary>
    Private Sub UpdateRAWSpace()
        Dim raw As Long = 0
        If Not (ComboBox_Controllers.SelectedValue Is Nothing) Then
            'Update Raw Space when combo box is selected and different
            TextBox_RAWSpace.Text = helper.getClusterRAWSpaceInFormattedStr_TB(CInt(ComboBox_Controllers.SelectedValue))
        End If
    End Sub
#End Region


#Region "ProjectClosedHandler"
    ''' <summary>
    ''' Base close handling runs first. Then the controller combo's SelectedIndexChanged handler is
    ''' detached and the edit ID is cleared, so no stack ID from the closed project remains.
    ''' </summary>
    Protected Overrides Sub ProjectClosedHandler(ByVal sender As Object, ByVal e As EventArgs)
        MyBase.ProjectClosedHandler(sender, e)
        RemoveHandler ComboBox_Controllers.SelectedIndexChanged, AddressOf ComboBox_Controllers_SelectedIndexChanged
        currentStackID = -1
    End Sub
#End Region

#Region "Init Port Tree and Switch Port Tree Mouse Up Event"

    ''' <summary>
    ''' A right click on any of the four port trees opens a one-item context menu. The item's
    ''' handler is chosen by the tree's name and acts on the tree's selected node, which a right
    ''' click on a node sets to it. Other mouse buttons do nothing.
    ''' </summary>
    Private Sub TreeViewAdv_PrimaryInitPorts_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles TreeViewAdv_PrimaryInitPorts.MouseUp, TreeViewAdv_PartnerInitPorts.MouseUp, TreeViewAdv_SwitchPorts_A.MouseUp, TreeViewAdv_SwitchPorts_B.MouseUp
        Dim tree As TreeViewAdv = TryCast(sender, Syncfusion.Windows.Forms.Tools.TreeViewAdv)
        If (tree Is Nothing) Then
            Exit Sub
        End If

        If (e.Button = MouseButtons.Right) Then
            ' Create a new ContextMenu object.
            Dim menu As New ContextMenu
            Dim nodeDiskshelf As TreeNodeAdv
            Dim clickPoint As New Point(e.X, e.Y)
            nodeDiskshelf = tree.GetNodeAtPoint(clickPoint)
            If nodeDiskshelf IsNot Nothing AndAlso Not nodeDiskshelf.Equals(tree.SelectedNode) Then
                tree.SelectedNode = nodeDiskshelf
            End If
            ' The click point is converted from tree coordinates to screen coordinates, then to
            ' this control's coordinates, because the menu is shown relative to Me.
            Dim screenPT As Point = tree.PointToScreen(clickPoint)
            Dim clientPT As Point = Me.PointToClient(screenPT)

            menu.MenuItems.Clear()

            ' These strings must match the tree controls' Name values. A tree with any other name
            ' gets a menu with no items.
            If (tree.Name = "TreeViewAdv_PrimaryInitPorts") Then
                menu.MenuItems.Add("Unmap Initiator", AddressOf UnmapHandler_Primary)
            ElseIf (tree.Name = "TreeViewAdv_PartnerInitPorts") Then
                menu.MenuItems.Add("Unmap Initiator", AddressOf UnmapHandler_Partner)
            ElseIf (tree.Name = "TreeViewAdv_SwitchPorts_A") Then
                menu.MenuItems.Add("Unmap Stack", AddressOf UnmapHandler_FMCSwitch12)
            ElseIf (tree.Name = "TreeViewAdv_SwitchPorts_B") Then
                menu.MenuItems.Add("Unmap Stack", AddressOf UnmapHandler_FMCSwitch34)
            End If

            ' Show the context menu.
            menu.Show(Me, clientPT)

        End If
    End Sub

    ''' <summary>
    ''' Each handler is bound to one fixed tree. The initiator-port trees go to UnmapStackPort, and
    ''' the switch-port trees go to UnmapStackWithFSPort.
    ''' </summary>
    Private Sub UnmapHandler_Primary(ByVal sender As System.Object, ByVal e As System.EventArgs)
        UnmapStackPort(TreeViewAdv_PrimaryInitPorts)

    End Sub

    Private Sub UnmapHandler_Partner(ByVal sender As System.Object, ByVal e As System.EventArgs)
        UnmapStackPort(TreeViewAdv_PartnerInitPorts)
    End Sub

    Private Sub UnmapHandler_FMCSwitch12(ByVal sender As System.Object, ByVal e As System.EventArgs)
        UnmapStackWithFSPort(TreeViewAdv_SwitchPorts_A)
    End Sub

    Private Sub UnmapHandler_FMCSwitch34(ByVal sender As System.Object, ByVal e As System.EventArgs)
        UnmapStackWithFSPort(TreeViewAdv_SwitchPorts_B)
    End Sub

#End Region

End Class
