Imports Syncfusion.Windows.Forms.Grid
Imports System.Data
Imports GaldaLor.ASPEN.ASPEN_R4.helper
Imports CalreRix.TreeUtils
Imports CalreRix.SDS_Globals
Imports CalreRix.RDS_process
Imports Syncfusion.Windows.Forms.Tools
Imports GaldaLor.ASPEN.ASPEN_R4.layoututils
Imports Syncfusion.Collections
Imports Syncfusion.Windows.Forms
Imports Syncfusion.Windows.Forms.Grid.Model
Imports CalreRix
Imports ErrorCheckEngine
Imports Syncfusion.Windows.Forms.CheckList

Partial Public Class UserControl_DiskShelves_v2
    Inherits SDSBaseUserControl

    Public Overrides Sub SetProject(ByRef proj As SDSProject)
        MyBase.SetProject(proj)

        myShelfStackTable = FilerDS.ShelfStack
        myFilerPortTable = FilerDS.FilerPort

        dvControllerA = New DataView(FilerDS.StorageSystem)
        ComboBox_Controllers.DataSource = dvControllerA


        ComboBox_Controllers.DisplayMember = "ClusterName"
        ComboBox_Controllers.ValueMember = "ClusterID"

        ComboBox_Controllers.SelectedIndex = -1
        updateMode = SaveMode.saveNew

        ASPEN_Util.UpdateSaveButton(Button_AddStack, ASPEN_Util.SaveMode.saveNew, SaveButtonAppendStr)
    End Sub

   
#Region "Cabinet Textbox and Button Functions"

    ''' <summary>
    ''' Lowers the shared cabinet number, never below 1, and copies it into all six cabinet
    ''' spinners. Each assignment raises that spinner's ValueChanged handler, so the slot collision
    ''' check and save-mode update run once per shelf. Example: at 2 a click gives 1 and disables
    ''' this button.
    ''' </summary>
    Private Sub Button_Decrement_Cab_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Decrement_Cab.Click
        If (GroupCabinetNumber > 1) Then
            GroupCabinetNumber = GroupCabinetNumber - 1
        End If
        ' All six shelves are set to the same cabinet, even the shelves that have no disk type
        ' chosen.
        For l As Long = 1 To 6
            CabinetNumbers(l).Value = GroupCabinetNumber
        Next
        If GroupCabinetNumber = 1 Then
            Button_Decrement_Cab.Enabled = False
        End If
        ' Keeps increment usable once the value is below the upper bound of 6.
        If GroupCabinetNumber < 6 Then
            Button_Increment_Cab.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the decrement handler. It raises the shared cabinet number up to 6 and pushes it
    ''' into every cabinet spinner. Example: from 5 a click gives 6, disables increment and enables
    ''' decrement.
    ''' </summary>
    Private Sub Button_Increment_Cab_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Increment_Cab.Click
        If GroupCabinetNumber < 6 Then
            GroupCabinetNumber = GroupCabinetNumber + 1
        End If
        For l As Long = 1 To 6
            CabinetNumbers(l).Value = GroupCabinetNumber
        Next
        If GroupCabinetNumber = 6 Then
            Button_Increment_Cab.Enabled = False
        End If
        If GroupCabinetNumber > 1 Then
            Button_Decrement_Cab.Enabled = True
        End If
    End Sub

#End Region

   

    ''' <summary>
    ''' Refills all six disk type combo boxes with the drive names for the chosen stack type. The
    ''' ATA radio button selects ATA drives, and anything else, including no selection, falls back
    ''' to FC. Any failure is passed to ASPEN_Util.HandleEx, so the boxes may be left empty.
    ''' </summary>
    Private Sub PopulateDiskTypeComboBoxes()
        Dim strDisktype As String
        If RadioButton_ATA.Checked Then
            strDisktype = "ATA"
        Else
            strDisktype = "FC"
        End If
        Try
            ' Clearing first keeps repeated calls from appending duplicate drive names, and it
            ' drops any previous selection.
            For i As Long = 1 To 6
                DiskTypes(i).Items.Clear()
                DiskTypes(i).SelectedIndex = -1
            Next

            Dim findATA, findFC As Boolean
            Dim dvDriveSizeType As DataView
            findATA = True
            findFC = True
            ' Only one of the two flags stays True, so the view holds drives of a single family.
            If strDisktype = "ATA" Then
                findATA = True
                findFC = False
            Else
                findATA = False
                findFC = True
            End If

            dvDriveSizeType = SynergyDataManager.getInstance.getDiskDriveDataView(FilerDS.StorageSystem.FindByClusterID(ComboBox_Controllers.SelectedValue).Model, FilerDS.StorageSystem.FindByClusterID(ComboBox_Controllers.SelectedValue).ONTAPVersion, False, findFC, findATA)


            Dim driveTable As DataTable = dvDriveSizeType.ToTable

            ' Every drive row is added to all six boxes, so the shelves offer the same list in the
            ' same order.
            For Each r As DataRow In driveTable.Rows
                For i As Long = 1 To 6
                    DiskTypes(i).Items.Add(r("SDS_DriveName"))
                Next
            Next
        Catch ex As Exception
            ASPEN_Util.HandleEx(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Reacts to a cluster choice. It optionally resets the edit form, rebuilds the stack list,
    ''' reads the cluster's primary, partner and FMC settings, and switches the port area between
    ''' FMC switch trees and primary/partner initiator trees. populateStackInfo sets isPopulating
    ''' before it changes the selection, so the stack being loaded for editing is kept rather than
    ''' discarded.
    ''' </summary>
    Private Sub ComboBox_Controllers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Controllers.SelectedIndexChanged

        If ComboBox_Controllers.SelectedValue > -1 Then
            Dim selectedClusterID As Long = ComboBox_Controllers.SelectedValue

            'If myController selection is different from the current controller
            If Not isPopulating Then
                currentStackID = -1
            End If

            ' A negative currentStackID means no stack is being edited. The form is cleared and
            ' the mode goes to addNewStack, which updateSaveMode turns straight into saveNew.
            If (currentStackID < 0) Then 'means i should let the group box be reset
                resetDiskShelfStackGroupBox()
                updateMode = SaveMode.addNewStack
                updateSaveMode()
            End If

            Dim strgSys As FilerDataSet.StorageSystemRow = FilerDS.StorageSystem.FindByClusterID(ComboBox_Controllers.SelectedValue)
            ' The list is cleared before the lookup, so an unknown cluster leaves it empty and
            ' returns before status and RAW space are refreshed.
            ListBox_StackList.Items.Clear()

            If strgSys Is Nothing Then Return

            ' A null cabinet flag is treated like True, so cabinet selection is shown by default.
            If strgSys.IsGaldaLorCabinetNull OrElse strgSys.GaldaLorCabinet Then
                showCabinetSelection(True)
            Else
                showCabinetSelection(False)
            End If

            ' Runs after the list was cleared above, because PopulateStackList only appends.
            PopulateStackList()

            primaryID = strgSys.PrimaryFilerID
            currentClusterName = strgSys.ClusterName
            clusterID = strgSys.ClusterID
            ' A null FabricMetroCluster counts as not FMC.
            isFMC = (Not strgSys.IsFabricMetroClusterNull AndAlso strgSys.FabricMetroCluster)
            TreeViewAdv_SwitchPorts_A.Nodes.Clear()
            TreeViewAdv_SwitchPorts_B.Nodes.Clear()
            TreeViewAdv_PrimaryInitPorts.Nodes.Clear()
            TreeViewAdv_PartnerInitPorts.Nodes.Clear()

            GroupBox_StackLocation.Visible = isFMC
            GroupBox_FMC_Switch_LocationA.Visible = isFMC
            GroupBox_FMC_Switch_LocationA.Enabled = isFMC
            GroupBox_FMC_Switch_LocationB.Visible = isFMC
            GroupBox_FMC_Switch_LocationB.Enabled = isFMC


            TreeViewAdv_PartnerInitPorts.Visible = Not isFMC
            TreeViewAdv_PrimaryInitPorts.Visible = Not isFMC
            TreeViewAdv_PartnerInitPorts.Enabled = Not isFMC
            TreeViewAdv_PrimaryInitPorts.Enabled = Not isFMC

            Panel_diskstacks_In.Visible = Not isFMC
            Panel_Diskstacks_Out.Visible = Not isFMC


            ' FMC stacks are limited to two shelves (see maxShelves in Button_AddStack), so disk
            ' type boxes 3 to 6 are disabled to match.
            If isFMC Then
                'set the ports on switchports as no ISLs can occupy ports on FMC Clusters
                Call populateSwitchPorts(strgSys.ClusterID)
                ComboBox_DiskType_3.Enabled = False
                ComboBox_DiskType_4.Enabled = False
                ComboBox_DiskType_5.Enabled = False
                ComboBox_DiskType_6.Enabled = False
                partnerID = strgSys.PartnerFilerID
            Else
                ComboBox_DiskType_3.Enabled = True
                ComboBox_DiskType_4.Enabled = True
                ComboBox_DiskType_5.Enabled = True
                ComboBox_DiskType_6.Enabled = True
                Call populateInitPort(primaryID, TreeViewAdv_PrimaryInitPorts)
                ' Without a partner filer, partnerID is set to -1 and the partner tree stays empty
                ' after being cleared above.
                If Not strgSys.IsPartnerFilerIDNull Then
                    partnerID = strgSys.PartnerFilerID
                    Call populateInitPort(partnerID, TreeViewAdv_PartnerInitPorts)
                Else
                    partnerID = -1
                End If
            End If
        Else
            isFMC = False
        End If
        Me.SetStatus()
        Me.UpdateRAWSpace()
    End Sub

    ''' <summary>
    ''' Rebuilds one tree with a node for each initiator-mode port of the given filer. Each label
    ''' names the stack and position that uses the port, or "Empty". Example: port "0a" used as In B
    ''' by stack 3 gives "0a - Stack3 In B". A port that no stack references also has its Used flag
    ''' cleared as a side effect.
    ''' </summary>
    Private Sub populateInitPort(filerid As Integer, tv As TreeViewAdv)

        tv.Nodes.Clear()
        Dim title As String
        Dim selectedFilerPortRows() As FilerDataSet.FilerPortRow

        selectedFilerPortRows = FilerDS.FilerPort.Select("filerID=" & filerid & " And PortMode='Initiator'")

        For Each fpr As FilerDataSet.FilerPortRow In selectedFilerPortRows
            ' A port can appear in any of the four stack connection columns, so all four are
            ' tested.
            Dim ssrs() As FilerDataSet.ShelfStackRow = FilerDS.ShelfStack.Select("InAFilerPortID=" & fpr.PortID &
                                                                                 " Or InBFilerPortID=" & fpr.PortID & " Or OutAFilerPortID= " & fpr.PortID & " Or OutBFilerPortID=" & fpr.PortID)

            If ssrs.Length > 0 Then
                ' Only the first matching stack is labelled, and the order of the cases decides
                ' the position when one stack uses the port in more than one column.
                Select Case fpr.PortID
                    Case ssrs(0).InAFilerPortID
                        title = fpr.PortName & " - Stack" & ssrs(0).StackNumber & " In A"
                    Case ssrs(0).InBFilerPortID
                        title = fpr.PortName & " - Stack" & ssrs(0).StackNumber & " In B"
                    Case ssrs(0).OutAFilerPortID
                        title = fpr.PortName & " - Stack" & ssrs(0).StackNumber & " Out A"
                    Case ssrs(0).OutBFilerPortID
                        title = fpr.PortName & " - Stack" & ssrs(0).StackNumber & " Out B"
                    Case Else
                        title = fpr.PortName & " - Empty"
                End Select
            Else
                If fpr.Used Then
                    fpr.Used = False
                End If
                title = fpr.PortName & " - Empty"
            End If

            ' The node keeps the PortID, so a later drop can identify the target port.
            AddNodeToTree(title, fpr.PortID, NodeType.FilerPort, -1, -1, tv, -1, True)
        Next

    End Sub


    ''' <summary>
    ''' Appends one stackItem for each stack of the selected cluster. The text is
    ''' SaveButtonAppendStr plus the stack number and type, such as "2 (FC)" after the prefix. It
    ''' does not clear the list, so callers must clear it first.
    ''' </summary>
    Private Sub PopulateStackList()
        Dim txt As String
        Dim ssrs() As FilerDataSet.ShelfStackRow = FilerDS.ShelfStack.Select("ClusterID=" & ComboBox_Controllers.SelectedValue)

        For Each ssr As FilerDataSet.ShelfStackRow In ssrs
            txt = SaveButtonAppendStr & ssr.StackNumber & " (" & ssr.StackType & ")"
            Me.ListBox_StackList.Items.Add(New stackItem(txt, ssr.StackID))
        Next
    End Sub
    ''' <summary>
    ''' Same as the other overload, but leaves out the stack whose ID matches excludeStack.
    ''' </summary>
    Private Sub PopulateStackList(excludeStack As Integer)
        Dim ssrs() As FilerDataSet.ShelfStackRow
        Dim txt As String
        ssrs = FilerDS.ShelfStack.Select("ClusterID=" & ComboBox_Controllers.SelectedValue)

        For Each ssr As FilerDataSet.ShelfStackRow In ssrs
            If ssr.StackID <> excludeStack Then
                txt = SaveButtonAppendStr & ssr.StackNumber & " (" & ssr.StackType & ")"
                Me.ListBox_StackList.Items.Add(New stackItem(txt, ssr.StackID))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Double-clicking a stack loads it into the form for editing.
    ''' </summary>
    Private Sub ListBox_StackList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox_StackList.DoubleClick

        Dim selStack As stackItem = CType(ListBox_StackList.SelectedItem, stackItem)
        If Not selStack Is Nothing Then
            populateStackInfo(selStack.stackID)
        End If


    End Sub

    ''' <summary>
    ''' In FMC clusters only, pressing on a stack starts a drag of its stackItem. First it enables
    ''' only the switch tree that matches the stack's site, A by default and B when LocationAB is
    ''' "B", so it can only be dropped on ports of its own site. Stacks with no shelves are refused
    ''' with a message.
    ''' </summary>
    Private Sub ListBox_StackList_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ListBox_StackList.MouseDown
        If isFMC Then
            Dim index As Integer = CType(sender, System.Windows.Forms.ListBox).SelectedIndex
            Dim hasSelection As Boolean = (index >= 0)

            Dim thestack As stackItem = CType(ListBox_StackList.SelectedItem, stackItem)

            If thestack Is Nothing Then Return

            Dim ssr As FilerDataSet.ShelfStackRow = FilerDS.ShelfStack.FindByStackID(thestack.stackID)

            If Not ssr Is Nothing Then
                Dim switchPortBBased As Boolean = (Not ssr.IsLocationABNull AndAlso ssr.LocationAB = "B")
                TreeViewAdv_SwitchPorts_A.Enabled = Not switchPortBBased
                TreeViewAdv_SwitchPorts_B.Enabled = switchPortBBased

                If Not helper.isShelfStackEmpty(thestack.stackID) Then

                    CType(sender, ListBox).DoDragDrop(ListBox_StackList.SelectedItem, DragDropEffects.Copy)
                ElseIf helper.isShelfStackEmpty(thestack.stackID) Then
                    MsgBox("Drag and drop is not allowed when Stack is empty. Please add diskshelf to this stack first. ")
                    Exit Sub
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Enables the port labels for the chosen stack and ticks the tie boxes when both labels of a
    ''' pair are enabled. In FMC clusters it also runs the same site-restricted drag start as
    ''' MouseDown.
    ''' </summary>
    Private Sub ListBox_StackList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox_StackList.SelectedIndexChanged

        Dim index As Integer = CType(sender, System.Windows.Forms.ListBox).SelectedIndex
        Dim hasSelection As Boolean = (index >= 0)


        Dim thestack As stackItem = CType(ListBox_StackList.SelectedItem, stackItem)
        If thestack Is Nothing Then Return
        Dim ssr As FilerDataSet.ShelfStackRow = FilerDS.ShelfStack.FindByStackID(thestack.stackID)
        If ssr Is Nothing Then Return
        Label_InAPort.Enabled = hasSelection
        Label_InBPort.Enabled = hasSelection
        ' The Out A label depends on whether In B has a port, and Out B depends on In A. A
        ' negative port ID means no port is assigned.
        If ssr.InBFilerPortID < 0 Then
            Label_OutAPort.Enabled = False
        Else
            Label_OutAPort.Enabled = hasSelection
        End If
        If ssr.InAFilerPortID < 0 Then
            Label_OutBPort.Enabled = False
        Else
            Label_OutBPort.Enabled = hasSelection
        End If
        ' Tie boxes are only ever set here, never cleared.
        If Label_InAPort.Enabled And Label_InBPort.Enabled Then CheckBox_TieA.Checked = True
        If Label_OutAPort.Enabled And Label_OutBPort.Enabled Then CheckBox_TieBPorts.Checked = True

        If Not ssr Is Nothing And isFMC Then
            Dim switchPortBBased As Boolean = (Not ssr.IsLocationABNull AndAlso ssr.LocationAB = "B")
            TreeViewAdv_SwitchPorts_A.Enabled = Not switchPortBBased
            TreeViewAdv_SwitchPorts_B.Enabled = switchPortBBased

            If Not helper.isShelfStackEmpty(thestack.stackID) Then

                CType(sender, ListBox).DoDragDrop(ListBox_StackList.SelectedItem, DragDropEffects.Copy)
            ElseIf helper.isShelfStackEmpty(thestack.stackID) Then
                MsgBox("Drag and drop is not allowed when Stack is empty. Please add diskshelf to this stack first. ")
                Exit Sub
            End If

        End If
    End Sub

    ''' <summary>
    ''' Saves the form. In saveNew mode it creates a new stack with the next stack number in the
    ''' cluster, plus one shelf for each position that has a disk type. In saveCurrent mode it
    ''' reconciles the existing shelves of currentStackID position by position. Either way the form
    ''' is then reset and the changes on both tables are accepted. Updated is raised after a save or
    ''' a caught exception, but not after a validation exit.
    ''' </summary>
    Private Sub Button_AddStack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_AddStack.Click

        Try
            If ComboBox_Controllers.SelectedItem Is Nothing Then
                ErrorProvider1.SetError(ComboBox_Controllers, "Choose a filer.")
                Exit Sub
            End If

            Dim clusterid As Integer = ComboBox_Controllers.SelectedValue
            Dim strgSys As FilerDataSet.StorageSystemRow = FilerDS.StorageSystem.FindByClusterID(clusterid)
            Dim newdisksystem As FilerDataSet.DiskShelfRow
            Dim myModel As String
            Dim maxShelves As Integer
            Dim newStackLocationAB As String

            ' Shelf 1 is required, and the other positions are optional.
            If ComboBox_DiskType_1.SelectedItem Is Nothing Then
                ErrorProvider1.SetError(ComboBox_DiskType_1, "Shelf ID 1 MUST be defined.  Please choose a disk type for Shelf ID 1.")
                Exit Sub
            End If
            Dim mytype As String
            Dim stackType As String

            ' The stack type radio button sets the shelf model, the shelf type string and the
            ' stack type together.
            If RadioButton_ATA.Checked Then
                myModel = "AT-FCX"
                mytype = "DS14 mk2 AT"
                stackType = "ATA"
            ElseIf RadioButton_FC.Checked Then
                myModel = "ESH4"
                mytype = "DS14 mk4 FC"
                stackType = "FC"
            Else
                ErrorProvider1.SetError(GroupBox_StackType, "Stack Type must be defined. Please select stack type")
                Exit Sub
            End If

            ' FMC stacks hold at most 2 shelves and others hold 6. This limits which positions are
            ' created, and during an edit it removes shelves beyond the limit.
            If isFMC Then
                maxShelves = 2
            Else
                maxShelves = 6
            End If

            If Me.RadioButton_Location_B.Checked Then
                newStackLocationAB = "B"
            Else
                newStackLocationAB = "A"
            End If


            ' Any other mode, including addNewStack and saveCurrent without a positive
            ' currentStackID, falls through without writing rows, although the form is still reset
            ' below.
            If updateMode = SaveMode.saveNew Then 'new


                Dim newStackRow As FilerDataSet.ShelfStackRow
                newStackRow = FilerDS.ShelfStack.NewShelfStackRow
                newStackRow.StackType = stackType
                newStackRow.ClusterID = clusterid
                newStackRow.StackNumber = helper.getNextStackNumberInCluster(clusterid)
                newStackRow.LocationAB = newStackLocationAB


                ' The stack row is added before the shelves because each shelf row is created with
                ' newStackRow as its parent.
                FilerDS.ShelfStack.AddShelfStackRow(newStackRow)

                'adding  six new  shelves because it is new stack)
                For l As Integer = 1 To maxShelves
                    If Not DiskTypes(l).SelectedItem Is Nothing Then
                        ' The position number l becomes the ShelfID, which populateStackInfo later
                        ' uses to index the six controls. The cabinet, slot and disk count
                        ' spinners are narrowed with CUShort.
                        newdisksystem = FilerDS.DiskShelf.AddDiskShelfRow(mytype, CUShort(CabinetNumbers(l).Value), CUShort(CabinetSlots(l).Value), l, CUShort(DiskCounts(l).Value), DiskTypes(l).SelectedItem.ToString(), "", "", myModel, False, newStackRow, strgSys)
                    End If
                Next

            ElseIf updateMode = SaveMode.saveCurrent AndAlso currentStackID > 0 Then 'i am editing

                Dim ssr As FilerDataSet.ShelfStackRow
                ssr = FilerDS.ShelfStack.FindByStackID(currentStackID)
                ssr.LocationAB = newStackLocationAB
                ' Every position is checked, including those above maxShelves, so an FMC edit
                ' removes shelves 3 to 6. Example: an existing shelf 4 is deleted because 4 > 2.
                For l As Integer = 1 To 6
                    Dim dSr As FilerDataSet.DiskShelfRow = helper.FindDiskShelfByStackAndShelfID(currentStackID, l)
                    Dim oldDiskType As String
                    ' An existing shelf whose disk type was cleared, or which lies beyond the
                    ' limit, is deleted and its disk allocation for the cluster is removed.
                    If dSr IsNot Nothing AndAlso (DiskTypes(l).SelectedItem Is Nothing Or l > maxShelves) Then
                        oldDiskType = dSr.DiskType
                        dSr.Delete()
                        helper.RemoveDiskAllocationRow(oldDiskType, ssr.ClusterID)
                    ElseIf dSr IsNot Nothing Then
                        oldDiskType = dSr.DiskType
                        Dim diskTypeChanged As Boolean = False

                        dSr.BeginEdit()
                        dSr.CabinetSlot = CUShort(CabinetSlots(l).Value)
                        dSr.Cabinet = CUShort(CabinetNumbers(l).Value)
                        dSr.Disks = CUShort(DiskCounts(l).Value)

                        ' The type is compared with the combo's text, and only a real change
                        ' triggers the allocation swap below.
                        If DiskTypes(l).Text <> dSr.DiskType Then
                            dSr.DiskType = DiskTypes(l).Text
                            diskTypeChanged = True
                        End If

                        dSr.EndEdit()

                        ' The old type's allocation is removed, then the new type is allocated to
                        ' the primary filer and, if there is one, to the partner.
                        If diskTypeChanged Then
                            helper.RemoveDiskAllocationRow(oldDiskType, ssr.ClusterID)

                            Dim strgSys2 As FilerDataSet.StorageSystemRow = FilerDS.StorageSystem.FindByClusterID(ssr.ClusterID)
                            helper.AddDiskAllocationRow(dSr.DiskType, strgSys2.PrimaryFilerID)
                            If Not strgSys2.IsPartnerFilerIDNull Then
                                helper.AddDiskAllocationRow(dSr.DiskType, strgSys2.PartnerFilerID)
                            End If
                        End If
                    ElseIf Not DiskTypes(l).SelectedItem Is Nothing And l <= maxShelves Then
                        ' A position that had no shelf but now has a disk type gets a new shelf
                        ' under the existing stack.
                        newdisksystem = FilerDS.DiskShelf.AddDiskShelfRow(mytype, CUShort(CabinetNumbers(l).Value), CUShort(CabinetSlots(l).Value), l, CUShort(DiskCounts(l).Value), DiskTypes(l).SelectedItem.ToString(), "", "", myModel, False, ssr, strgSys)
                    End If

                Next

            End If 'save current

            ' The form is reset and currentStackID cleared before the changes are accepted, so the
            ' next save starts as a new stack.
            resetDiskShelfStackGroupBox()
            currentStackID = -1

            updateMode = SaveMode.addNewStack
            updateSaveMode()
            ' AcceptChanges commits the rows. Deleted shelves are removed from the table here, and
            ' added or modified rows lose their pending state.
            FilerDS.ShelfStack.AcceptChanges()
            FilerDS.DiskShelf.AcceptChanges()

            UpdateRAWSpace()

        Catch ex As Exception
            CalreRix.ASPEN_Util.HandleEx(ex)
        End Try
        RaiseEvent Updated(Me, Nothing)
    End Sub

    ''' <summary>
    ''' Clears the shelf inputs and both stack type radio buttons, so a stack type must be picked
    ''' again before saving.
    ''' </summary>
    Private Sub resetDiskShelfStackGroupBox()

        clearDiskTypes()
        RadioButton_FC.Checked = False
        RadioButton_ATA.Checked = False


    End Sub

    ''' <summary>
    ''' Resets all six shelves to their defaults: no disk type, 14 disks, cabinet 1 and slot
    ''' startOffSet. The spinner changes fire their ValueChanged handlers.
    ''' </summary>
    Private Sub clearDiskTypes()
        For d As Integer = 1 To 6
            DiskTypes(d).SelectedIndex = -1
            DiskCounts(d).Value = 14
            CabinetNumbers(d).Value = 1
            CabinetSlots(d).Value = startOffSet
        Next
    End Sub

    Private Sub Button_ClearDiskTypes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_ClearDiskTypes.Click

        clearDiskTypes()

    End Sub

    ''' <summary>
    ''' Loads a stack for editing. It selects its cluster, stack type, site and shelf values, then
    ''' puts the form into saveCurrent mode. currentStackID must be set before the cluster selection
    ''' changes, because that change raises ComboBox_Controllers_SelectedIndexChanged, which keeps
    ''' the stack only while isPopulating is True.
    ''' </summary>
    Public Sub populateStackInfo(stackid As Long)

        resetDiskShelfStackGroupBox()

        isPopulating = True 'to prevent those double validation click method from executing ketika event kontrols changed kena triger
        'to mess up my flow of ckecking current stack ID
        currentStackID = stackid

        Dim ssr As FilerDataSet.ShelfStackRow = FilerDS.ShelfStack.FindByStackID(stackid)
        If Not ssr Is Nothing Then
            ' Changing the selection rebuilds the stack list and the port trees through the
            ' cluster handler.
            ComboBox_Controllers.SelectedValue = ssr.ClusterID

            Select Case ssr.StackType
                Case "ATA"
                    RadioButton_ATA.Checked = True
                Case "FC"
                    RadioButton_FC.Checked = True
            End Select

            Dim dsr() As FilerDataSet.DiskShelfRow = FilerDS.DiskShelf.Select("stackid=" & stackid)
            Dim shelfid As Integer

            ' Each shelf fills the controls at index ShelfID, so ShelfID values must lie between 1
            ' and 6.
            For Each d As FilerDataSet.DiskShelfRow In dsr

                shelfid = d.ShelfID

                DiskTypes(shelfid).SelectedItem = d.DiskType
                ' A cabinet below the spinner's minimum is skipped and keeps the default of 1 from
                ' the reset.
                If d.Cabinet >= CabinetNumbers(shelfid).Minimum Then
                    CabinetNumbers(shelfid).Value = d.Cabinet
                End If
                CabinetSlots(shelfid).Value = d.CabinetSlot

                DiskCounts(shelfid).Value = d.Disks

            Next

            If Not ssr.IsLocationABNull AndAlso ssr.LocationAB = "B" Then
                RadioButton_Location_B.Checked = True

            Else
                RadioButton_Location_A.Checked = True

            End If


        End If

        ' The button shows the editNew state while the mode is already saveCurrent, so a save
        ' edits this stack.
        ASPEN_Util.UpdateSaveButton(Button_AddStack, ASPEN_Util.SaveMode.editNew, SaveButtonAppendStr)
        updateMode = SaveMode.saveCurrent
        SetStatus()
        ' isPopulating is cleared last so that later cluster changes reset the form again.
        isPopulating = False
    End Sub

    ''' <summary>
    ''' Each cabinet and slot spinner runs the collision check and then updateMe. These handlers
    ''' also fire when values are set in code, such as in clearDiskTypes or populateStackInfo.
    ''' </summary>
    Private Sub NumericUpDown_Cabinet_1_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_Cabinet_1.ValueChanged
        SlotCollisionCheck()
        updateMe()

    End Sub

    Private Sub NumericUpDown_Slot_1_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_Slot_1.ValueChanged
        SlotCollisionCheck()
        updateMe()

    End Sub

    Private Sub NumericUpDown_Cabinet_2_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_Cabinet_2.ValueChanged
        SlotCollisionCheck()
        updateMe()

    End Sub

    Private Sub NumericUpDown_Slot_2_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_Slot_2.ValueChanged
        SlotCollisionCheck()
        updateMe()
    End Sub

    Private Sub NumericUpDown_Cabinet_3_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_Cabinet_3.ValueChanged
        SlotCollisionCheck()
        updateMe()
    End Sub

    Private Sub NumericUpDown_Slot_3_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_Slot_3.ValueChanged
        SlotCollisionCheck()
        updateMe()
    End Sub

    Private Sub NumericUpDown_Cabinet_4_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_Cabinet_4.ValueChanged
        SlotCollisionCheck()
        updateMe()
    End Sub

    Private Sub NumericUpDown_Slot_4_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_Slot_4.ValueChanged
        SlotCollisionCheck()
        updateMe()
    End Sub

    Private Sub NumericUpDown_Cabinet_5_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_Cabinet_5.ValueChanged
        SlotCollisionCheck()
        updateMe()
    End Sub

    Private Sub NumericUpDown_Slot_5_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_Slot_5.ValueChanged
        SlotCollisionCheck()
        updateMe()
    End Sub

    Private Sub NumericUpDown_Cabinet_6_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_Cabinet_6.ValueChanged
        SlotCollisionCheck()
        updateMe()
    End Sub

    Private Sub NumericUpDown_Slot_6_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_Slot_6.ValueChanged
        SlotCollisionCheck()
        updateMe()
    End Sub

    ''' <summary>
    ''' Lets other code start a new stack for a cluster. Clearing currentStackID before selecting
    ''' the cluster makes the selection handler reset the form. The mode is then set to addNewStack,
    ''' which updateSaveMode turns into saveNew on the first spinner change.
    ''' </summary>
    Public Sub startAddStack(clusterid As Integer)
        currentStackID = -1
        ComboBox_Controllers.SelectedValue = clusterid
        clearDiskTypes()
        updateMode = SaveMode.addNewStack
        ASPEN_Util.UpdateSaveButton(Button_AddStack, updateMode, SaveButtonAppendStr)
    End Sub

    ''' <summary>
    ''' Clears every error mark, then advances the save mode after a user edit.
    ''' </summary>
    Private Sub updateMe()
        ErrorProvider1.Clear()
        updateSaveMode()
    End Sub

    ''' <summary>
    ''' Advances the pending modes: addNewStack becomes saveNew and editNew becomes saveCurrent.
    ''' saveNew and saveCurrent stay as they are. The button is then refreshed to match.
    ''' </summary>
    Private Sub updateSaveMode()
        Select Case updateMode
            Case SaveMode.saveCurrent
            Case SaveMode.saveNew
            Case SaveMode.addNewStack
                updateMode = SaveMode.saveNew
            Case SaveMode.editNew
                updateMode = SaveMode.saveCurrent
        End Select
        ASPEN_Util.UpdateSaveButton(Button_AddStack, updateMode, SaveButtonAppendStr)
    End Sub
End Class
