Imports CalreRix
Imports Syncfusion.Windows.Forms.Tools
Imports CalreRix.SDS_Globals

Partial Public Class UserControl_DiskShelves_v3
    Inherits SDSBaseUserControl

    ''' <summary>
    ''' Binds the dataset tables and the controller combo before anything else reads them, then
    ''' picks which add button gets add-mode text by checking the shelf flags in the order DS4486,
    ''' DS2246, DS4243, DS4246, with Button_AddStack as the fallback. Only the first flag that is
    ''' true has its button relabelled.
    ''' </summary>
    Public Overrides Sub SetProject(ByRef proj As SDSProject)
        MyBase.SetProject(proj)

        myShelfStackTable = FilerDS.ShelfStack
        myFilerPortTable = FilerDS.FilerPort
        myFCSwitchPortTable = FilerDS.FCSwitchPort
        myFCSwitchTable = FilerDS.FCSwitch

        ' The combo lists every StorageSystem row, showing ClusterName and returning ClusterID as
        ' SelectedValue, which the selection handler later passes to FindByClusterID.
        dvControllerA = New DataView(FilerDS.StorageSystem)
        ComboBox_Controllers.DataSource = dvControllerA
        ComboBox_Controllers.DisplayMember = "ClusterName"
        ComboBox_Controllers.ValueMember = "ClusterID"
        ' Starts with no cluster chosen, so no stack, port or drive data is shown until the user
        ' picks one.
        ComboBox_Controllers.SelectedIndex = -1

        ' Add mode: the chosen button is labelled to add a new stack rather than update one.
        updateMode = 1
        If IsDS4486 = True Then
            ASPEN_Util.UpdateSaveButton(btnDS4486_AddStack, ASPEN_Util.SaveMode.ADD, SaveButtonAppendStr)
        ElseIf IsDS2246 = True Then
            ASPEN_Util.UpdateSaveButton(Button_DS2246_AddStack, ASPEN_Util.SaveMode.ADD, SaveButtonAppendStr)
        ElseIf IsDS4243 = True Then
            ASPEN_Util.UpdateSaveButton(Button_DS4243_AddStack, ASPEN_Util.SaveMode.ADD, SaveButtonAppendStr)
        ElseIf IsDS4246 = True Then
            ASPEN_Util.UpdateSaveButton(btnDS4246_AddStack, ASPEN_Util.SaveMode.ADD, SaveButtonAppendStr)
        Else
            ASPEN_Util.UpdateSaveButton(Button_AddStack, ASPEN_Util.SaveMode.ADD, SaveButtonAppendStr)
        End If

        ' Subscribes only after the tables and combo are bound; each further call to SetProject
        ' adds another subscription.
        AddHandler project.InitializationComplete, AddressOf ProjectInitDone
    End Sub


    ''' <summary>
    ''' Lowers the shared cabinet number by one, never below 1, then writes it to all six selectors.
    ''' For example, going from 2 to 1 disables this button and enables increment.
    ''' </summary>
    Private Sub Button_Decrement_Cab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Decrement_Cab.Click
        Dim i As Long

        'update the cabinet number and enable the increment button
        If Me.GroupCabinetNumber > 1 Then
            Me.GroupCabinetNumber = Me.GroupCabinetNumber - 1
        End If
        For i = 1 To 6
            ' NumericUpDown.Value is Decimal, hence the CDec. The loop reaches index 6, so the
            ' array needs an upper bound of at least 6.
            Me.CabinetNumbers(CInt(i)).Value = CDec(Me.GroupCabinetNumber)
        Next


        If Me.GroupCabinetNumber = 1 Then Me.Button_Decrement_Cab.Enabled = False
        If Me.GroupCabinetNumber < 6 Then Me.Button_Increment_Cab.Enabled = True
    End Sub


    ''' <summary>
    ''' Raises the shared cabinet number by one, never above 6, then writes it to all six selectors.
    ''' For example, going from 5 to 6 disables this button and enables decrement.
    ''' </summary>
    Private Sub Button_Increment_Cab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Increment_Cab.Click
        Dim i As Long

        'update the cabinet number and enable the decrement button

        If Me.GroupCabinetNumber < 6 Then
            Me.GroupCabinetNumber = Me.GroupCabinetNumber + 1
        End If
        For i = 1 To 6
            Me.CabinetNumbers(CInt(i)).Value = CDec(Me.GroupCabinetNumber)
        Next

        If Me.GroupCabinetNumber = 6 Then Me.Button_Increment_Cab.Enabled = False
        If Me.GroupCabinetNumber > 1 Then Me.Button_Decrement_Cab.Enabled = True
    End Sub

    ''' <summary>
    ''' Fills the six DS14 drive-type combos from the drive list of one shelf: ATA selects
    ''' "DS14-MK2-AT", and any other state, including neither radio button checked, selects
    ''' "DS14-MK4-FC".
    ''' </summary>
    Private Sub PopulateDiskTypeComboBoxes()
        'Hard coded logic having 6 disk types on it.
        'For new platforms like DS14shelves the code needs to change
        If ComboBox_Controllers.SelectedItem Is Nothing Then Exit Sub
        Dim tempDriveName As String = ""
        If RadioButton_ATA.Checked = True Then
            tempDriveName = "ATA"
        ElseIf RadioButton_FC.Checked = True Then
            tempDriveName = "FC"
        End If
        Try
            For index As Long = 1 To 6
                ' Clearing first keeps entries from adding up when the radio choice or the
                ' controller changes.
                DiskTypes(index).Items.Clear()
                DiskTypes(index).SelectedIndex = -1
            Next

            Dim IsDS14MK2DriveSelected As Boolean = True
            Dim IsDS14MK4DriveSelected As Boolean = True
            ' The two flags are always opposite, so exactly one DS14 shelf name is passed to the
            ' lookup.
            If tempDriveName = "ATA" Then
                IsDS14MK2DriveSelected = True
                IsDS14MK4DriveSelected = False
            Else
                IsDS14MK2DriveSelected = False
                IsDS14MK4DriveSelected = True
            End If
            ' A failed drive lookup shows the platform/OS combination message instead of the
            ' generic handler, and the combos stay empty because they were cleared above.
            Try
                'Fetching the DD by shelf Name
                Dim myDS14DriverDV As DataView = SynergyDataManager.getInstance.getDiskDriveDataViewByShelf(Model, OntapVersion, IIf(IsDS14MK2DriveSelected, "DS14-MK2-AT", "DS14-MK4-FC"))
                Dim mydrivetable As DataTable = myDS14DriverDV.ToTable()
                For Each DDrow As DataRow In mydrivetable.Rows
                    For index As Long = 1 To 6
                        ' Every drive row is added to all six combos, so each shelf slot offers
                        ' the same choices.
                        DiskTypes(index).Items.Add(DDrow("SDS_DriveName"))
                    Next
                Next
            Catch ex As Exception
                MsgBox(ASPEN_Util.GetInvalidPlatformOSCombinationMessage(Me.Model, Me.OntapVersion), , ASPEN_Util.GetInvalidPlatformOSCombinationTitle)
            End Try
        Catch ex As Exception
            ASPEN_Util.HandleEx(ex)
        End Try
    End Sub



    ''' <summary>
    ''' Drives the whole screen from the chosen cluster. It resets stack editing unless a stack is
    ''' being loaded, rebuilds the stack list, reads the cluster IDs and FMC/stretch flags, shows
    ''' either switch ports or initiator ports, decides which shelf tabs apply, and refills every
    ''' drive list. SetStatus and UpdateRAWSpace run at the end unless no storage row matches the
    ''' ID.
    ''' </summary>
    Private Sub ComboBox_Controllers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'updates dependant comboboxes and treeview based on selected cluster
        Dim clusterref As Long, isMetro As Boolean

        ' SelectedValue is the ClusterID, because of the ValueMember set in SetProject.
        If ComboBox_Controllers.SelectedValue > -1 Then
            clusterref = ComboBox_Controllers.SelectedValue

            If isPopulating = False Then
                currentStackID = -1
            End If

            If currentStackID < 0 Then
                'resetting the groupboxes on selected index change

                Me.resetDiskShelfStackGroupBox()
                Me.clearDiskTypes_DS4243()
                Me.clearDiskTypes_DS2246() 'disabling the disktypes for DS2246
                clearDiskTypes_DS4486() 'disabling the disktypes for DS4486
                clearDiskTypes_DS4246() 'disabling the disktypes for DS4246
                ' The mode is set before updateSaveMode so that the save buttons reflect the reset
                ' stack.
                updateMode = 3

                updateSaveMode()

            End If

            'Updating the controller data
            Dim tempStorageSystem As FilerDataSet.StorageSystemRow = FilerDS.StorageSystem.FindByClusterID(ComboBox_Controllers.SelectedValue)
            ' The list is cleared before the lookup, so an unmatched ID leaves it empty and leaves
            ' the method early, skipping SetStatus and UpdateRAWSpace.
            ListBox_StackList.Items.Clear()
            If tempStorageSystem Is Nothing Then Exit Sub
            'set the isGaldaLorCabinet Flag
            If tempStorageSystem.IsGaldaLorCabinetNull OrElse tempStorageSystem.GaldaLorCabinet Then
                Me.showCabinetSelection(True)
                Me.IsGaldaLorCabinet = True

            Else
                Me.showCabinetSelection(False)
                Me.IsGaldaLorCabinet = False
            End If


            ' Runs after the clear above, because PopulateStackList only appends.
            PopulateStackList()

            primaryID = tempStorageSystem.PrimaryFilerID
            currentClusterName = tempStorageSystem.ClusterName
            clusterID = tempStorageSystem.ClusterID
            ' Both flags need the column to be non-null and true; a null value counts as false.
            Me.isFMC = Not (tempStorageSystem.IsFabricMetroClusterNull) AndAlso tempStorageSystem.FabricMetroCluster
            isMetro = Not (tempStorageSystem.IsStrechMetroClusterNull) AndAlso tempStorageSystem.StrechMetroCluster
            Me.TreeViewAdv_SwitchPorts_A.Nodes.Clear()
            Me.TreeViewAdv_SwitchPorts_B.Nodes.Clear()

            Me.TreeViewAdv_PrimaryInitPorts.Nodes.Clear()
            Me.TreeViewAdv_PartnerInitPorts.Nodes.Clear()

            ' FMC shows the stack location and switch port groups, while non-FMC shows the
            ' initiator trees and the in/out panels, so only one of the two sets is visible.
            GroupBox_StackLocation.Visible = (Me.isFMC)
            GroupBox_FMC_Switch_LocationA.Visible = (Me.isFMC)
            GroupBox_FMC_Switch_LocationA.Enabled = (Me.isFMC)
            GroupBox_FMC_Switch_LocationB.Visible = (Me.isFMC)
            GroupBox_FMC_Switch_LocationB.Enabled = (Me.isFMC)

            TreeViewAdv_PartnerInitPorts.Visible = Not isFMC
            TreeViewAdv_PrimaryInitPorts.Visible = Not isFMC
            TreeViewAdv_PartnerInitPorts.Enabled = Not isFMC
            TreeViewAdv_PrimaryInitPorts.Enabled = Not isFMC



            Me.Panel_diskstacks_In.Visible = Not isFMC
            Panel_Diskstacks_Out.Visible = Not isFMC

            ' In FMC only the first two drive-type combos stay enabled, and the switch trees
            ' replace the initiator trees.
            If Me.isFMC = True Then

                Me.populateSwitchPorts(tempStorageSystem.ClusterID)
                Me.ComboBox_DiskType_3.Enabled = False
                Me.ComboBox_DiskType_4.Enabled = False
                Me.ComboBox_DiskType_5.Enabled = False
                Me.ComboBox_DiskType_6.Enabled = False
                partnerID = tempStorageSystem.PartnerFilerID
            Else    'If not FMC then enable comboboxes for diskTypes 
                Me.ComboBox_DiskType_3.Enabled = True
                Me.ComboBox_DiskType_4.Enabled = True
                Me.ComboBox_DiskType_5.Enabled = True
                Me.ComboBox_DiskType_6.Enabled = True
                populateInitPort(primaryID, TreeViewAdv_PrimaryInitPorts)
                ' The partner tree is filled only when a partner filer exists; otherwise partnerID
                ' is set to -1.
                If Not (tempStorageSystem.IsPartnerFilerIDNull) Then
                    partnerID = tempStorageSystem.PartnerFilerID
                    populateInitPort(partnerID, TreeViewAdv_PartnerInitPorts)
                Else
                    partnerID = -1
                End If
            End If
            ' Runs after isFMC and isMetro are known, then the drive lists for every shelf family
            ' are refilled for this cluster.
            Me.IsDS4243AndDS2246TabVisible(Me.isFMC, isMetro, tempStorageSystem)
            Me.FillDS4243AndDS2246Drives()
            Me.FillDS4486Drives()
            Me.FillDS4246Drives()

        Else
            isFMC = False
        End If

        SetStatus()
        UpdateRAWSpace()
    End Sub


    ''' <summary>
    ''' Clears the ten DS4243 and the ten DS2246 combos, then fills each family from a drive lookup
    ''' that uses the selected cluster's Model and ONTAPVersion. The views are kept in fields. Any
    ''' failure, including no storage row for the selected ID, shows the platform/OS message; if the
    ''' DS4243 lookup fails, the DS2246 combos stay empty.
    ''' </summary>
    Private Sub FillDS4243AndDS2246Drives()
        'Hard Coded 10 disktypes.Update code for new platform
        For index As Long = 1 To 10
            DiskTypes_DS4243(index).Items.Clear()
            DiskTypes_DS2246(index).Items.Clear()
        Next

        Try
            myDS4243DriveDV = SynergyDataManager.getInstance.getDiskDriveDataViewByShelf(FilerDS.StorageSystem.FindByClusterID(ComboBox_Controllers.SelectedValue).Model, FilerDS.StorageSystem.FindByClusterID(ComboBox_Controllers.SelectedValue).ONTAPVersion, "DS4243")
            Dim mydrivetable As DataTable = myDS4243DriveDV.ToTable()
            For Each DDrow As DataRow In mydrivetable.Rows
                For index As Long = 1 To 10
                    DiskTypes_DS4243(index).Items.Add(DDrow("SDS_DriveName"))
                Next
            Next

            myDS2246DriveDV = SynergyDataManager.getInstance.getDiskDriveDataViewByShelf(FilerDS.StorageSystem.FindByClusterID(ComboBox_Controllers.SelectedValue).Model, FilerDS.StorageSystem.FindByClusterID(ComboBox_Controllers.SelectedValue).ONTAPVersion, "DS2246")
            mydrivetable = myDS2246DriveDV.ToTable()
            For Each DDrow As DataRow In mydrivetable.Rows
                For index As Long = 1 To 10
                    DiskTypes_DS2246(index).Items.Add(DDrow("SDS_DriveName"))
                Next
            Next
        Catch ex As Exception
            MsgBox(ASPEN_Util.GetInvalidPlatformOSCombinationMessage(Me.Model, Me.OntapVersion), , ASPEN_Util.GetInvalidPlatformOSCombinationTitle)
        End Try
    End Sub

    ''' <summary>
    ''' Lists a filer's initiator ports, or its ports whose type starts with SAS, and labels each
    ''' one with the stack position that uses it. For example, port 0a used as In B of stack 2
    ''' becomes "0a - Stack2 In B"; a port that no stack uses becomes "0a - Empty".
    ''' </summary>
    Private Sub populateInitPort(ByVal filerid As Integer, ByVal tv As TreeViewAdv)
        'given a filer ID this procedure will populate one of the two tree view of available or used Initiator ports. tv is the reference to the treeview that needs to be updated
        Dim portName As String
        tv.Nodes.Clear()

        Dim tempFilerPortRows() As FilerDataSet.FilerPortRow = FilerDS.FilerPort.Select("filerID=" & filerid & " And (PortMode='Initiator' Or PortType like 'SAS*')")

        For Each portrow As FilerDataSet.FilerPortRow In tempFilerPortRows
            'check if the port is used in the stack
            Dim rows() As FilerDataSet.ShelfStackRow = FilerDS.ShelfStack.Select("InAFilerPortID=" & portrow.PortID & " Or InBFilerPortID=" & portrow.PortID & " Or OutAFilerPortID= " & portrow.PortID & " Or OutBFilerPortID=" & portrow.PortID)

            ' Only the first matching stack is labelled, and its positions are compared in the
            ' order In A, In B, Out A, Out B.
            If rows.Length > 0 Then
                Select Case portrow.PortID
                    Case rows(0).InAFilerPortID
                        portName = portrow.PortName & " - Stack" & rows(0).StackNumber & " In A"
                    Case rows(0).InBFilerPortID
                        portName = portrow.PortName & " - Stack" & rows(0).StackNumber & " In B"
                    Case rows(0).OutAFilerPortID
                        portName = portrow.PortName & " - Stack" & rows(0).StackNumber & " Out A"
                    Case rows(0).OutBFilerPortID
                        portName = portrow.PortName & " - Stack" & rows(0).StackNumber & " Out B"
                    Case Else
                        portName = portrow.PortName & " - Empty"
                End Select

            Else
                ' A port that no stack references has its Used flag cleared in the dataset; the
                ' row changes only when the flag was set.
                If portrow.Used Then portrow.Used = False
                portName = portrow.PortName & " - Empty"
            End If
            ' The port ID is stored with the node, so later code can map a tree node back to its
            ' FilerPort row.
            TreeUtils.AddNodeToTree(portName, portrow.PortID, NodeType.FilerPortInitiator, -1, NodeType.NoNode, tv, -1, True)
        Next
    End Sub

    ''' <summary>
    ''' Appends one entry for each stack of the selected cluster, carrying its StackID; callers
    ''' clear the list first.
    ''' </summary>
    Private Overloads Sub PopulateStackList()
        Dim myStackRow As FilerDataSet.ShelfStackRow
        Dim str As String

        Dim searchstring As String = "ClusterID=" & ComboBox_Controllers.SelectedValue

        Dim rows() As FilerDataSet.ShelfStackRow = FilerDS.ShelfStack.Select(searchstring)

        For Each myStackRow In rows
            str = SaveButtonAppendStr & myStackRow.StackNumber & " (" & myStackRow.StackType & ")"
            ListBox_StackList.Items.Add(New stackItem(str, myStackRow.StackID))
        Next

    End Sub

    ''' <summary>
    ''' Same as the overload above, but skips the stack whose ID equals excludeStack; it also
    ''' appends without clearing.
    ''' </summary>
    Private Overloads Sub PopulateStackList(ByVal excludeStack As Integer)
        Dim myStackRow As FilerDataSet.ShelfStackRow
        Dim str As String

        Dim rows() As FilerDataSet.ShelfStackRow = FilerDS.ShelfStack.Select("ClusterID=" & ComboBox_Controllers.SelectedValue)

        For Each myStackRow In rows

            If Not (myStackRow.StackID = excludeStack) Then
                str = SaveButtonAppendStr & myStackRow.StackNumber & " (" & myStackRow.StackType & ")"
                ListBox_StackList.Items.Add(New stackItem(str, myStackRow.StackID))
            End If

        Next

    End Sub

    ''' <summary>
    ''' Double-clicking loads the selected stack's details through populateStackInfo, using the
    ''' StackID stored in the list item.
    ''' </summary>
    Private Sub ListBox_StackList_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox_StackList.DoubleClick
        Dim mystack As stackItem = ListBox_StackList.SelectedItem

        If Not mystack Is Nothing Then
            populateStackInfo(mystack.stackID)
        End If
    End Sub

    ''' <summary>
    ''' Only in FMC: enables the switch-port tree that matches the stack's location, then starts a
    ''' copy drag of the stack item when the stack holds shelves, or shows a message when it is
    ''' empty.
    ''' </summary>
    Private Sub ListBox_StackList_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBox_StackList.MouseDown
        Dim mystack As stackItem

        If Me.isFMC = True Then
            If CType(sender, ListBox).SelectedIndex >= 0 Then
                mystack = ListBox_StackList.SelectedItem
                If Not mystack Is Nothing Then
                    Dim myStackrow As FilerDataSet.ShelfStackRow = FilerDS.ShelfStack.FindByStackID(mystack.stackID)
                    If Not myStackrow Is Nothing Then
                        ' True only when LocationAB is "B"; a null or any other value enables tree
                        ' A.
                        Dim isController1 As Boolean = Not (myStackrow.IsLocationABNull) AndAlso (myStackrow.LocationAB = "B")
                        TreeViewAdv_SwitchPorts_A.Enabled = Not isController1
                        TreeViewAdv_SwitchPorts_B.Enabled = isController1
                        If Not helper.isShelfStackEmpty(mystack.stackID) Then
                            sender.DoDragDrop(ListBox_StackList.SelectedItem, DragDropEffects.Copy)
                        ElseIf helper.isShelfStackEmpty(mystack.stackID) Then
                            MsgBox("Drag and drop is not allowed when Stack is empty. Please add diskshelf to this stack first. ")

                        End If
                    End If

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enables the port labels and tie checkboxes for the selected stack and, in FMC, repeats the
    ''' switch-tree and drag logic from MouseDown, so a keyboard selection also starts a drag.
    ''' </summary>
    Private Sub ListBox_StackList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox_StackList.SelectedIndexChanged
        'Responsible for enabling or disabling sections based on controller and stack selected.
        Dim index As Integer
        Dim mystack As stackItem
        Dim myStackrow As FilerDataSet.ShelfStackRow

        If CType(sender, ListBox).SelectedIndex >= 0 Then
            ' True stored in an Integer becomes -1, which converts back to True when assigned to
            ' Enabled; with no selection it stays 0, which means False.
            index = True
        End If

        mystack = ListBox_StackList.SelectedItem
        If mystack Is Nothing Then Exit Sub
        myStackrow = FilerDS.ShelfStack.FindByStackID(mystack.stackID)
        If myStackrow Is Nothing Then Exit Sub

        Label_InAPort.Enabled = index
        Label_InBPort.Enabled = index

        ' Out A is enabled only when the stack has an In B port (ID of 0 or more), and Out B only
        ' when it has an In A port.
        If myStackrow.InBFilerPortID < 0 Then
            Label_OutAPort.Enabled = False
        Else
            Label_OutAPort.Enabled = index
        End If

        If myStackrow.InAFilerPortID < 0 Then
            Label_OutBPort.Enabled = False
        Else
            Label_OutBPort.Enabled = index
        End If

        ' The tie checkboxes are only ever checked here, never unchecked.
        If Label_InAPort.Enabled = True And Label_InBPort.Enabled = True Then
            Me.CheckBox_TieA.Checked = True
        End If

        If Label_OutAPort.Enabled = True And Label_OutBPort.Enabled = True Then
            Me.CheckBox_TieBPorts.Checked = True
        End If

        ' Same rule as MouseDown: a LocationAB of "B" enables tree B, and an empty stack blocks
        ' the drag with a message.
        If Not (myStackrow Is Nothing) And Me.isFMC Then

            Dim isController1 As Boolean = Not (myStackrow.IsLocationABNull) AndAlso (myStackrow.LocationAB = "B")
            TreeViewAdv_SwitchPorts_A.Enabled = Not isController1
            TreeViewAdv_SwitchPorts_B.Enabled = isController1
            If Not helper.isShelfStackEmpty(mystack.stackID) Then
                sender.DoDragDrop(ListBox_StackList.SelectedItem, DragDropEffects.Copy)
            ElseIf helper.isShelfStackEmpty(mystack.stackID) Then
                MsgBox("Drag and drop is not allowed when Stack is empty. Please add diskshelf to this stack first. ")
            End If
        End If
    End Sub
End Class
