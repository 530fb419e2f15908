Imports System.Collections.Generic
Imports CalreRix.SDS_Globals
Imports CalreRix.ListViewSorter
Imports CalreRix.FilerDataSet
Imports CalreRix
Imports System.Linq
Imports Syncfusion.Windows.Forms.Tools
Imports System.ComponentModel.Composition

Partial Public Class UserControl_DiskShelves_v3
    Inherits SDSBaseUserControl
    ''' <summary>
    ''' Releases one controller port and detaches every shelf stack wired to it. The port is read
    ''' from the selected node of the tree that raised the action, and the port's ID must exist in
    ''' FilerPort. Listeners learn of the change through the Updated event.
    ''' </summary>
    Private Sub UnmapStackPort(sender As Syncfusion.Windows.Forms.Tools.TreeViewAdv)

        Dim treeNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = sender.SelectedNode
        ' With no selected node there is no port to release, so nothing in the data set is touched
        ' and no event is raised.
        If (treeNode Is Nothing) Then Exit Sub
        ' The node ID is the port's PortID, stored on the node when the init-port tree was filled.
        Dim PortID As Long = TreeUtils.GetNodeID(treeNode)

        ' Iterate through each stack
        Dim dataChanged As Boolean = False
        ' The port is marked unused before any stack is examined, so it is freed even when no
        ' stack row refers to it.
        FilerDS.FilerPort.FindByPortID(PortID).Used = False
        ' Only the FilerPort table is accepted here. The ShelfStack edits below stay as pending
        ' row changes.
        FilerDS.FilerPort.AcceptChanges()

        ' The filter matches the port on any of the four cabling columns. For PortID 12 it reads
        ' "InAFilerPortID=12 Or InBFilerPortID=12 Or OutAFilerPortID= 12 Or OutBFilerPortID=12".
        For Each row As FilerDataSet.ShelfStackRow In FilerDS.ShelfStack.Select(
        "InAFilerPortID=" & PortID & " Or InBFilerPortID=" & PortID & " Or OutAFilerPortID= " & PortID & " Or OutBFilerPortID=" & PortID)
            ' BeginEdit and EndEdit group all column changes on the row into one edit, so
            ' row-changed handlers see the row once, after every column is cleared.
            row.BeginEdit()
            ' A match on input A clears that filer and port and also the opposite output, B. Input
            ' B pairs with output A in the same way, so one unmapped input always drops its
            ' cross-wired output.
            If (row.InAFilerPortID = PortID) Then
                row.InAFilerID = -1
                row.InAFilerPortID = -1
                row.OutBFilerPortID = -1
                dataChanged = True
            End If
            ' This test is independent of the one above. A stack cabled to the same port on both
            ' inputs has both sides cleared.
            If (row.InBFilerPortID = PortID) Then
                row.InBFilerID = -1
                row.InBFilerPortID = -1
                row.OutAFilerPortID = -1
                dataChanged = True
            End If
            ' A stack that only loops out to this port keeps its inputs and loses just the
            ' matching output.
            If (row.OutAFilerPortID = PortID) Then
                row.OutAFilerPortID = -1
                dataChanged = True
            End If
            If (row.OutBFilerPortID = PortID) Then
                row.OutBFilerPortID = -1
                dataChanged = True
            End If
            ' Each row is closed before the next one is opened, so an edit never spans two rows.
            row.EndEdit()
        Next


        ' Updated is raised once, after the loop, and only when at least one column was reset. A
        ' port that no stack used frees silently.
        If (dataChanged) Then RaiseEvent Updated(Me, Nothing)

    End Sub
    ''' <summary>
    ''' Detaches the shelf stack, if any, that is wired to the FC switch port selected in the given
    ''' switch-port tree. The node ID is the FCSwitchPort PortID set by populateSwitchPorts.
    ''' </summary>
    Private Sub UnmapStackWithFSPort(sender As Syncfusion.Windows.Forms.Tools.TreeViewAdv)

        Dim treeNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = sender.SelectedNode
        If (treeNode Is Nothing) Then Exit Sub
        Dim PortID As Long = TreeUtils.GetNodeID(treeNode)
        Dim StackID As Long = -1
        Dim isChanged As Boolean = False
        Dim x As Integer = 0
        ' The switch-port row records what the port connects to as a type and an ID pair.
        Dim fcrow As FCSwitchPortRow = FilerDS.FCSwitchPort.FindByPortID(PortID)
        ' Only a stack connection is undone. For any other connected type StackID stays -1 and the
        ' method ends with no change and no event.
        If fcrow.ConnectedItemType = NodeType.Stack Then
            StackID = fcrow.ConnectedItemID

        End If

        ' The switch port's own connection is cleared before the stack side, so both ends of the
        ' link are reset in one pass.
        If (StackID > -1) Then 'delete the selected switch port from the connected FC switch data table.
            'clear any information on the FCSwitchport linked to StackID
            helper.ClearFCSwitchPortConnection(PortID)
            'clear any stack:FCSwitchInAFilerPortID where stack.inafilerportID = portID
            Dim stkrow As ShelfStackRow = FilerDS.ShelfStack.FindByStackID(StackID)

            ' On the stack, only the A-side filer ID and the switch port name are cleared. Its
            ' port ID columns are left as they are.
            stkrow.BeginEdit()
            stkrow.InAFilerID = -1
            stkrow.SwitchPortName = ""
            isChanged = True
            stkrow.EndEdit()
            ' The stack row is accepted at once, so unlike UnmapStackPort no pending change
            ' remains on it.
            stkrow.AcceptChanges()
            If sender.Name = "TreeViewAdv_SwitchPorts_A" Then
                x = 2
            ElseIf sender.Name = "TreeViewAdv_SwitchPorts_B" Then
                x = 4
            End If

            ' isChanged is set on every pass through this branch, so Updated is raised whenever a
            ' connected stack was found.
            If isChanged Then RaiseEvent Updated(Me, Nothing)

        End If


    End Sub
    ''' <summary>
    ''' Switches every shelf family's cabinet inputs between numeric pickers, for vendor cabinets,
    ''' and free-text boxes, for third-party cabinets. For each cabinet position exactly one of the
    ''' pair is visible. The base shelves have 6 positions; DS4243, DS2246, DS4486 and DS4246 have
    ''' 10 each.
    ''' </summary>
    Private Sub showCabinetSelection(isGaldaLorCabinet As Boolean)

        ' IIf returns Object and evaluates both branches, so the CType to String is needed to
        ' assign the label. Each family's radio button gets the same caption.
        RB_CabinetType.Text = CType(IIf(isGaldaLorCabinet, "GaldaLor Cabinet", "3rd Party Cabinet"), String)

        ' Numeric pickers are shown only for vendor cabinets.
        NumericUpDown_Cabinet_1.Visible = isGaldaLorCabinet
        NumericUpDown_Cabinet_2.Visible = isGaldaLorCabinet
        NumericUpDown_Cabinet_3.Visible = isGaldaLorCabinet
        NumericUpDown_Cabinet_4.Visible = isGaldaLorCabinet
        NumericUpDown_Cabinet_5.Visible = isGaldaLorCabinet
        NumericUpDown_Cabinet_6.Visible = isGaldaLorCabinet

        ' The text boxes take the opposite state, so a cabinet position never shows both inputs.
        TextBox_cabinet1.Visible = Not (isGaldaLorCabinet)
        TextBox_cabinet2.Visible = Not (isGaldaLorCabinet)
        TextBox_cabinet3.Visible = Not (isGaldaLorCabinet)
        TextBox_cabinet4.Visible = Not (isGaldaLorCabinet)
        TextBox_cabinet5.Visible = Not (isGaldaLorCabinet)
        TextBox_cabinet6.Visible = Not (isGaldaLorCabinet)

        RB_DS4243_CabinetType.Text = CType(IIf(isGaldaLorCabinet, "GaldaLor Cabinet", "3rd Party Cabinet"), String)

        NumericUpDown_DS4243_Cabinet_1.Visible = isGaldaLorCabinet
        NumericUpDown_DS4243_Cabinet_2.Visible = isGaldaLorCabinet
        NumericUpDown_DS4243_Cabinet_3.Visible = isGaldaLorCabinet
        NumericUpDown_DS4243_Cabinet_4.Visible = isGaldaLorCabinet
        NumericUpDown_DS4243_Cabinet_5.Visible = isGaldaLorCabinet
        NumericUpDown_DS4243_Cabinet_6.Visible = isGaldaLorCabinet
        NumericUpDown_DS4243_Cabinet_7.Visible = isGaldaLorCabinet
        NumericUpDown_DS4243_Cabinet_8.Visible = isGaldaLorCabinet
        NumericUpDown_DS4243_Cabinet_9.Visible = isGaldaLorCabinet
        NumericUpDown_DS4243_Cabinet_10.Visible = isGaldaLorCabinet

        TextBox_DS4243_cabinet1.Visible = Not (isGaldaLorCabinet)
        TextBox_DS4243_cabinet2.Visible = Not (isGaldaLorCabinet)
        TextBox_DS4243_cabinet3.Visible = Not (isGaldaLorCabinet)
        TextBox_DS4243_cabinet4.Visible = Not (isGaldaLorCabinet)
        TextBox_DS4243_cabinet5.Visible = Not (isGaldaLorCabinet)
        TextBox_DS4243_cabinet6.Visible = Not (isGaldaLorCabinet)
        TextBox_DS4243_cabinet7.Visible = Not (isGaldaLorCabinet)
        TextBox_DS4243_cabinet8.Visible = Not (isGaldaLorCabinet)
        TextBox_DS4243_cabinet9.Visible = Not (isGaldaLorCabinet)
        TextBox_DS4243_cabinet10.Visible = Not (isGaldaLorCabinet)

        RB_DS2246_CabinetType.Text = CType(IIf(isGaldaLorCabinet, "GaldaLor Cabinet", "3rd Party Cabinet"), String)

        NumericUpDown_DS2246_Cabinet_1.Visible = isGaldaLorCabinet
        NumericUpDown_DS2246_Cabinet_2.Visible = isGaldaLorCabinet
        NumericUpDown_DS2246_Cabinet_3.Visible = isGaldaLorCabinet
        NumericUpDown_DS2246_Cabinet_4.Visible = isGaldaLorCabinet
        NumericUpDown_DS2246_Cabinet_5.Visible = isGaldaLorCabinet
        NumericUpDown_DS2246_Cabinet_6.Visible = isGaldaLorCabinet
        NumericUpDown_DS2246_Cabinet_7.Visible = isGaldaLorCabinet
        NumericUpDown_DS2246_Cabinet_8.Visible = isGaldaLorCabinet
        NumericUpDown_DS2246_Cabinet_9.Visible = isGaldaLorCabinet
        NumericUpDown_DS2246_Cabinet_10.Visible = isGaldaLorCabinet

        TextBox_DS2246_cabinet1.Visible = Not (isGaldaLorCabinet)
        TextBox_DS2246_cabinet2.Visible = Not (isGaldaLorCabinet)
        TextBox_DS2246_cabinet3.Visible = Not (isGaldaLorCabinet)
        TextBox_DS2246_cabinet4.Visible = Not (isGaldaLorCabinet)
        TextBox_DS2246_cabinet5.Visible = Not (isGaldaLorCabinet)
        TextBox_DS2246_cabinet6.Visible = Not (isGaldaLorCabinet)
        TextBox_DS2246_cabinet7.Visible = Not (isGaldaLorCabinet)
        TextBox_DS2246_cabinet8.Visible = Not (isGaldaLorCabinet)
        TextBox_DS2246_cabinet9.Visible = Not (isGaldaLorCabinet)
        TextBox_DS2246_cabinet10.Visible = Not (isGaldaLorCabinet)

        'DS4486
        rdoDS4486_Cabinet.Text = CType(IIf(isGaldaLorCabinet, "GaldaLor Cabinet", "3rd Party Cabinet"), String)

        nudDS4486_Cabinet_1.Visible = isGaldaLorCabinet
        nudDS4486_Cabinet_2.Visible = isGaldaLorCabinet
        nudDS4486_Cabinet_3.Visible = isGaldaLorCabinet
        nudDS4486_Cabinet_4.Visible = isGaldaLorCabinet
        nudDS4486_Cabinet_5.Visible = isGaldaLorCabinet
        nudDS4486_Cabinet_6.Visible = isGaldaLorCabinet
        nudDS4486_Cabinet_7.Visible = isGaldaLorCabinet
        nudDS4486_Cabinet_8.Visible = isGaldaLorCabinet
        nudDS4486_Cabinet_9.Visible = isGaldaLorCabinet
        nudDS4486_Cabinet_10.Visible = isGaldaLorCabinet

        txtDS4486_Cabinet_1.Visible = Not (isGaldaLorCabinet)
        txtDS4486_Cabinet_2.Visible = Not (isGaldaLorCabinet)
        txtDS4486_Cabinet_3.Visible = Not (isGaldaLorCabinet)
        txtDS4486_Cabinet_4.Visible = Not (isGaldaLorCabinet)
        txtDS4486_Cabinet_5.Visible = Not (isGaldaLorCabinet)
        txtDS4486_Cabinet_6.Visible = Not (isGaldaLorCabinet)
        txtDS4486_Cabinet_7.Visible = Not (isGaldaLorCabinet)
        txtDS4486_Cabinet_8.Visible = Not (isGaldaLorCabinet)
        txtDS4486_Cabinet_9.Visible = Not (isGaldaLorCabinet)
        txtDS4486_Cabinet_10.Visible = Not (isGaldaLorCabinet)

        'DS4246
        rdoDS4246_GaldaLorCabinet.Text = CType(IIf(isGaldaLorCabinet, "GaldaLor Cabinet", "3rd Party Cabinet"), String)

        nudDS4246_Cabinet_1.Visible = isGaldaLorCabinet
        nudDS4246_Cabinet_2.Visible = isGaldaLorCabinet
        nudDS4246_Cabinet_3.Visible = isGaldaLorCabinet
        nudDS4246_Cabinet_4.Visible = isGaldaLorCabinet
        nudDS4246_Cabinet_5.Visible = isGaldaLorCabinet
        nudDS4246_Cabinet_6.Visible = isGaldaLorCabinet
        nudDS4246_Cabinet_7.Visible = isGaldaLorCabinet
        nudDS4246_Cabinet_8.Visible = isGaldaLorCabinet
        nudDS4246_Cabinet_9.Visible = isGaldaLorCabinet
        nudDS4246_Cabinet_10.Visible = isGaldaLorCabinet

        txtDS4246_Cabinet_1.Visible = Not (isGaldaLorCabinet)
        txtDS4246_Cabinet_2.Visible = Not (isGaldaLorCabinet)
        txtDS4246_Cabinet_3.Visible = Not (isGaldaLorCabinet)
        txtDS4246_Cabinet_4.Visible = Not (isGaldaLorCabinet)
        txtDS4246_Cabinet_5.Visible = Not (isGaldaLorCabinet)
        txtDS4246_Cabinet_6.Visible = Not (isGaldaLorCabinet)
        txtDS4246_Cabinet_7.Visible = Not (isGaldaLorCabinet)
        txtDS4246_Cabinet_8.Visible = Not (isGaldaLorCabinet)
        txtDS4246_Cabinet_9.Visible = Not (isGaldaLorCabinet)
        txtDS4246_Cabinet_10.Visible = Not (isGaldaLorCabinet)

    End Sub

    ''' <summary>
    ''' Any edit in one of the six base third-party cabinet boxes runs updateMe, on every keystroke.
    ''' </summary>
    Private Sub TextBox_cabinet_TextChanged(sender As Object, e As System.EventArgs) Handles TextBox_cabinet1.TextChanged,
    TextBox_cabinet2.TextChanged, TextBox_cabinet3.TextChanged, TextBox_cabinet4.TextChanged, TextBox_cabinet5.TextChanged, TextBox_cabinet6.TextChanged

        updateMe()

    End Sub

    ''' <summary>
    ''' CheckedChanged fires both when the button is checked and when it is unchecked, so updateMe
    ''' runs on both transitions.
    ''' </summary>
    Private Sub RadioButton_Location_A_CheckedChanged(sender As System.Object, e As System.EventArgs) _
                                        Handles RadioButton_Location_A.CheckedChanged


        updateMe()

    End Sub


    ''' <summary>
    ''' Rebuilds the A and B switch-port trees from the FC switches of the given cluster. Each node
    ''' carries the port's PortID, which UnmapStackWithFSPort later reads back.
    ''' </summary>
    Private Sub populateSwitchPorts(clusterid As Integer)
        Dim port As String
        Dim pname As String

        ' The Select filter is built by concatenating the integer, so for cluster 7 it is
        ' "clusterid=7".
        Dim switchrows As FilerDataSet.FMCLusterSwitchRow() = CType(FilerDS.FMCLusterSwitch.Select("clusterid=" & clusterid), FilerDataSet.FMCLusterSwitchRow())
        Dim switchportrows As FilerDataSet.FCSwitchPortRow()
        Dim tv As Syncfusion.Windows.Forms.Tools.TreeViewAdv
        TreeViewAdv_SwitchPorts_A.Nodes.Clear()
        TreeViewAdv_SwitchPorts_B.Nodes.Clear()
        For Each switchrow In switchrows
            ' Switch number 1 feeds tree A and switch 3 feeds tree B. Switches with any other
            ' number add no nodes.
            If switchrow.SwitchNumber = 1 Or switchrow.SwitchNumber = 3 Then
                If switchrow.SwitchNumber = 1 Then
                    tv = TreeViewAdv_SwitchPorts_A
                Else
                    tv = TreeViewAdv_SwitchPorts_B
                End If
                ' Both trees are emptied before the loop, so a tree whose switch is missing stays
                ' empty.
                tv.Nodes.Clear()
                ' Every port of this switch is loaded, then filtered by name below.
                switchportrows = CType(FilerDS.FCSwitchPort.Select("switchID=" & switchrow.SwitchID), FilerDataSet.FCSwitchPortRow())
                ' The name is read as a number, and names 0, 4, 8 and so on are skipped. Ports 1,
                ' 2, 3, 5, 6 and 7 are listed. A name that is not numeric makes the conversion
                ' throw.
                For Each fcrow As FCSwitchPortRow In switchportrows
                    'portidombers end in 0 (1st port) or 4 (2nd port) in increments of 8 for port A's 
                    'also every fifth port is a FSwithport
                    If CDbl(fcrow.Name) = UInt32.MinValue Or Convert.ToInt16(fcrow.Name) Mod 4 = 0 Then
                    Else
                        ' The label begins as "Port 5", and gains " - " plus the connected item's
                        ' name when the helper returns a non-empty one.
                        port = "Port " & fcrow.Name
                        pname = helper.MakeConnectedItemName(fcrow)
                        If Not pname = "" Then
                            port = port & " - " & pname
                        End If
                        ' The port ID becomes the node ID with node type FCSwitchPort. That is how
                        ' a later unmap action finds the row from the selected node.
                        TreeUtils.AddNodeToTree(port, fcrow.PortID, NodeType.FCSwitchPort, -1, CType(-1, NodeType), tv, -1, True)
                    End If
                Next
            End If
        Next

    End Sub

    ''' <summary>
    ''' Runs once a FilerPort row has been deleted and rebuilds the init-port trees of the primary
    ''' and, when there is one, the partner, as after a stack is deleted. The row is gone from both
    ''' trees then; its FilerID can no longer be read (a row never accepted is detached).
    ''' </summary>
    Private Sub myFilerPortTable_FilerPortRowDeleted(sender As Object, e As FilerDataSet.FilerPortRowChangeEvent) Handles myFilerPortTable.FilerPortRowDeleted

        populateInitPort(primaryID, TreeViewAdv_PrimaryInitPorts)

        If partnerID > -1 Then
            populateInitPort(partnerID, TreeViewAdv_PartnerInitPorts)

        End If


    End Sub


    ''' <summary>
    ''' Slot defaults and step sizes are applied when the control first loads.
    ''' </summary>
    Private Sub UserControl_DiskShelves_v3_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        setCabinetSlotProperties()
    End Sub

    ''' <summary>
    ''' Sets each shelf's default slot position and the step of its slot picker's arrows, for the
    ''' base, DS4243 and DS4246 families.
    ''' </summary>
    Sub setCabinetSlotProperties()

        ' Only a shelf with no disk type chosen is reset to startOffSet, so a shelf that is
        ' already set up keeps its slot. NumericUpDown throws if the value falls outside its
        ' Minimum and Maximum, so startOffSet must lie within that range.
        If ComboBox_DiskType_1.SelectedItem Is Nothing Then
            NumericUpDown_Slot_1.Value = startOffSet
        End If
        If ComboBox_DiskType_2.SelectedItem Is Nothing Then
            NumericUpDown_Slot_2.Value = startOffSet
        End If
        If ComboBox_DiskType_3.SelectedItem Is Nothing Then
            NumericUpDown_Slot_3.Value = startOffSet
        End If
        If ComboBox_DiskType_4.SelectedItem Is Nothing Then
            NumericUpDown_Slot_4.Value = startOffSet
        End If
        If ComboBox_DiskType_5.SelectedItem Is Nothing Then
            NumericUpDown_Slot_5.Value = startOffSet
        End If
        If ComboBox_DiskType_6.SelectedItem Is Nothing Then
            NumericUpDown_Slot_6.Value = startOffSet
        End If


        ' Steps are set on every slot picker, whether or not a disk type was chosen.
        NumericUpDown_Slot_1.Increment = increment
        NumericUpDown_Slot_2.Increment = increment
        NumericUpDown_Slot_3.Increment = increment
        NumericUpDown_Slot_4.Increment = increment
        NumericUpDown_Slot_5.Increment = increment
        NumericUpDown_Slot_6.Increment = increment

        'DS4243
        If ComboBox_DS4243_DiskType_1.SelectedItem Is Nothing Then
            NumericUpDown_DS4243_Slot_1.Value = startOffSet
        End If
        If ComboBox_DS4243_DiskType_2.SelectedItem Is Nothing Then
            NumericUpDown_DS4243_Slot_2.Value = startOffSet
        End If
        If ComboBox_DS4243_DiskType_3.SelectedItem Is Nothing Then
            NumericUpDown_DS4243_Slot_3.Value = startOffSet
        End If
        If ComboBox_DS4243_DiskType_4.SelectedItem Is Nothing Then
            NumericUpDown_DS4243_Slot_4.Value = startOffSet
        End If
        If ComboBox_DS4243_DiskType_5.SelectedItem Is Nothing Then
            NumericUpDown_DS4243_Slot_5.Value = startOffSet
        End If
        If ComboBox_DS4243_DiskType_6.SelectedItem Is Nothing Then
            NumericUpDown_DS4243_Slot_6.Value = startOffSet
        End If
        If ComboBox_DS4243_DiskType_7.SelectedItem Is Nothing Then
            NumericUpDown_DS4243_Slot_7.Value = startOffSet
        End If
        If ComboBox_DS4243_DiskType_8.SelectedItem Is Nothing Then
            NumericUpDown_DS4243_Slot_8.Value = startOffSet
        End If
        If ComboBox_DS4243_DiskType_9.SelectedItem Is Nothing Then
            NumericUpDown_DS4243_Slot_9.Value = startOffSet
        End If
        If ComboBox_DS4243_DiskType_10.SelectedItem Is Nothing Then
            NumericUpDown_DS4243_Slot_10.Value = startOffSet
        End If


        ' DS4243 pickers step one unit more than the base shelves. With an increment of 2, each
        ' arrow press moves a DS4243 slot by 3.
        NumericUpDown_DS4243_Slot_1.Increment = increment + 1
        NumericUpDown_DS4243_Slot_2.Increment = increment + 1
        NumericUpDown_DS4243_Slot_3.Increment = increment + 1
        NumericUpDown_DS4243_Slot_4.Increment = increment + 1
        NumericUpDown_DS4243_Slot_5.Increment = increment + 1
        NumericUpDown_DS4243_Slot_6.Increment = increment + 1
        NumericUpDown_DS4243_Slot_7.Increment = increment + 1
        NumericUpDown_DS4243_Slot_8.Increment = increment + 1
        NumericUpDown_DS4243_Slot_9.Increment = increment + 1
        NumericUpDown_DS4243_Slot_10.Increment = increment + 1


        'DS4246

        If cboDS4246_DiskType_1.SelectedItem Is Nothing Then
            nudDS4246_Slot_1.Value = startOffSet
        End If
        If cboDS4246_DiskType_2.SelectedItem Is Nothing Then
            nudDS4246_Slot_2.Value = startOffSet
        End If
        If cboDS4246_DiskType_3.SelectedItem Is Nothing Then
            nudDS4246_Slot_3.Value = startOffSet
        End If
        If cboDS4246_DiskType_4.SelectedItem Is Nothing Then
            nudDS4246_Slot_4.Value = startOffSet
        End If
        If cboDS4246_DiskType_5.SelectedItem Is Nothing Then
            nudDS4246_Slot_5.Value = startOffSet
        End If
        If cboDS4246_DiskType_6.SelectedItem Is Nothing Then
            nudDS4246_Slot_6.Value = startOffSet
        End If
        If cboDS4246_DiskType_7.SelectedItem Is Nothing Then
            nudDS4246_Slot_7.Value = startOffSet
        End If
        If cboDS4246_DiskType_8.SelectedItem Is Nothing Then
            nudDS4246_Slot_8.Value = startOffSet
        End If
        If cboDS4246_DiskType_9.SelectedItem Is Nothing Then
            nudDS4246_Slot_9.Value = startOffSet
        End If
        If cboDS4246_DiskType_10.SelectedItem Is Nothing Then
            nudDS4246_Slot_10.Value = startOffSet
        End If


        ' DS4246 pickers use the same larger step as DS4243.
        nudDS4246_Slot_1.Increment = increment + 1
        nudDS4246_Slot_2.Increment = increment + 1
        nudDS4246_Slot_3.Increment = increment + 1
        nudDS4246_Slot_4.Increment = increment + 1
        nudDS4246_Slot_5.Increment = increment + 1
        nudDS4246_Slot_6.Increment = increment + 1
        nudDS4246_Slot_7.Increment = increment + 1
        nudDS4246_Slot_8.Increment = increment + 1
        nudDS4246_Slot_9.Increment = increment + 1
        nudDS4246_Slot_10.Increment = increment + 1

    End Sub

    ''' <summary>
    ''' Marks base shelves that share a cabinet and slot, whatever their disk types. The arrays
    ''' CabinetSlots, CabinetNumbers and DiskTypes are read by shelf index from 1 to 6, and each
    ''' index refers to the same shelf in all three.
    ''' </summary>
    Private Function SlotCollisionCheck() As Boolean

        ' All marks are cleared first, so only collisions found in this pass are shown.
        ' SlotCollisionCheck_DS4243 clears the same provider, so whichever check runs last wipes
        ' the other's marks.
        ErrorProvider2.Clear()

        Dim slot As Long
        Dim cab As Long

        Dim bhascollisions As Boolean = False

        ' No shelf is checked unless the selected controller value is above -1.
        Dim controllerID As Long = CType(ComboBox_Controllers.SelectedValue, Long)
        If (controllerID > -1) Then
            For index As Long = 1 To 6

                ' A shelf whose slot or cabinet control is missing is skipped before its values
                ' are read.
                If CabinetSlots(index) Is Nothing Then Continue For
                If CabinetNumbers(index) Is Nothing Then Continue For
                slot = Convert.ToInt64(CabinetSlots(index).Value)
                cab = Convert.ToInt64(CabinetNumbers(index).Value)
                ' A shelf with no disk type chosen has its cabinet and slot marks removed and
                ' takes no part in comparisons.
                If DiskTypes(index).SelectedIndex < 0 Then
                    ErrorProvider2.SetError(CabinetNumbers(index), "")
                    ErrorProvider2.SetError(CabinetSlots(index), "")
                    Continue For
                Else
                    For index2 As Long = 2 To 6
                        If DiskTypes(index2).SelectedIndex < 0 Then Continue For
                        If CabinetSlots(index2) Is Nothing Then Continue For
                        If CabinetNumbers(index2) Is Nothing Then Continue For

                        If index = index2 Then Continue For
                        ' Two shelves are compared whatever their disk types, so equal positions
                        ' with different disk types are flagged too.
                        If DiskTypes(index2).SelectedItem IsNot Nothing Then
                            Dim slot2 As Long = Convert.ToInt64(CabinetSlots(index2).Value)
                            Dim cab2 As Long = Convert.ToInt64(CabinetNumbers(index2).Value)
                            ' Cabinet and slot must both match. Shelves 1 and 3, both in cabinet 2
                            ' at slot 5, are flagged, while cabinet 2 slot 5 against cabinet 3 slot
                            ' 5 is not.
                            If slot2 = slot And cab2 = cab Then
                                ErrorProvider2.SetError(CabinetSlots(index), "Cabinet Slot Position Collision")
                                ErrorProvider2.SetError(CabinetSlots(index2), "Cabinet Slot Position Collision")
                                ' The padding keeps the error icon 32 pixels away from each slot
                                ' control.
                                ErrorProvider2.SetIconPadding(CabinetSlots(index), 32)
                                ErrorProvider2.SetIconPadding(CabinetSlots(index2), 32)
                                ' The search stops at the first colliding pair, so at most two
                                ' slot controls are marked in one pass.
                                Return True
                            End If
                        End If
                    Next


                End If

            Next
        End If

        Return bhascollisions


    End Function

    ' call a similar test for ds4243 shelves
    Private Function SlotCollisionCheck_DS4243() As Boolean

        ' The provider is shared with SlotCollisionCheck, so this clears any base-shelf marks as
        ' well.
        ErrorProvider2.Clear()

        Dim slot As Long
        Dim cab As Long

        Dim bhascollisions As Boolean = False

        Dim controllerID As Long = CType(ComboBox_Controllers.SelectedValue, Long)
        ' The same controller test gates the DS4243 check.
        If (controllerID > -1) Then
            ' The pass covers 10 DS4243 shelves, using the DS4243 slot, cabinet and disk-type
            ' arrays by the same shared index.
            For index As Long = 1 To 10

                If CabinetSlots_DS4243(index) Is Nothing Then Continue For
                If CabinetNumbers_DS4243(index) Is Nothing Then Continue For
                slot = Convert.ToInt64(CabinetSlots_DS4243(index).Value)
                cab = Convert.ToInt64(CabinetNumbers_DS4243(index).Value)
                ' An unset DS4243 shelf loses its marks and is skipped, as in the base check.
                If DiskTypes_DS4243(index).SelectedIndex < 0 Then
                    ErrorProvider2.SetError(CabinetNumbers_DS4243(index), "")
                    ErrorProvider2.SetError(CabinetSlots_DS4243(index), "")
                    Continue For
                Else
                    For index2 As Long = 2 To 10
                        If DiskTypes_DS4243(index2).SelectedIndex < 0 Then Continue For
                        If CabinetSlots_DS4243(index2) Is Nothing Then Continue For
                        If CabinetNumbers_DS4243(index2) Is Nothing Then Continue For

                        If index = index2 Then Continue For
                        ' A collision again requires an identical cabinet and slot, whatever the
                        ' disk types.
                        If DiskTypes_DS4243(index2).SelectedItem IsNot Nothing Then
                            Dim slot2 As Long = Convert.ToInt64(CabinetSlots_DS4243(index2).Value)
                            Dim cab2 As Long = Convert.ToInt64(CabinetNumbers_DS4243(index2).Value)
                            ' When both cabinet and slot match, both DS4243 slot pickers are
                            ' marked with the same message and padding as the base check.
                            If slot2 = slot And cab2 = cab Then
                                ErrorProvider2.SetError(CabinetSlots_DS4243(index), "Cabinet Slot Position Collision")
                                ErrorProvider2.SetError(CabinetSlots_DS4243(index2), "Cabinet Slot Position Collision")
                                ErrorProvider2.SetIconPadding(CabinetSlots_DS4243(index), 32)
                                ErrorProvider2.SetIconPadding(CabinetSlots_DS4243(index2), 32)
                                ' Only the first colliding DS4243 pair is marked before the check
                                ' ends.
                                Return True
                            End If
                        End If
                    Next


                End If

            Next
        End If

        Return bhascollisions


    End Function


End Class
