Imports System.ComponentModel
Imports CalreRix
Imports System.Drawing.Drawing2D
Imports CalreRix.SDS_Globals
Imports Syncfusion.Windows.Forms.Tools


Partial Public Class UserControl_DiskShelves_v2
    Inherits SDSBaseUserControl

    ''' <summary>
    ''' Read from settings on every access, so a changed option applies at once; the same setting is
    ''' added to the fixed start rows used by the cabinet top and bottom buttons.
    ''' </summary>
    Public ReadOnly Property startOffSet As Integer
        Get
            Return ASPEN_Settings.Item("OptionCabinetStartOffset")
        End Get
    End Property

    ''' <summary>
    ''' Gives 3 when the auto-increase option is on and 1 otherwise; 3 is also the spacing the
    ''' cabinet top and bottom buttons use.
    ''' </summary>
    Public ReadOnly Property increment As Integer
        Get
            If ASPEN_Settings.Item("OptionAutoIncreaseShelfRU") Then
                Return 3
            Else
                Return 1
            End If
        End Get
    End Property

    ''' <summary>
    ''' WithEvents lets Handles clauses in this class subscribe to these tables' events.
    ''' </summary>
    Private WithEvents myFilerPortTable As CalreRix.FilerDataSet.FilerPortDataTable
    Private WithEvents myShelfStackTable As CalreRix.FilerDataSet.ShelfStackDataTable
    Private WithEvents myController As CalreRix.FilerDataSet.FilerDataTable
    ''' <summary>
    ''' Has no declared return type, so it returns a Boolean boxed as Object, which callers test in
    ''' If. An init-port node accepts only an unused port. A switch-port node accepts only an
    ''' existing port with no connected item name. Every other node type refuses the drop.
    ''' </summary>
    Private Function isDroppable(ByVal dstTreeNode As TreeNodeAdv, ByVal stack As stackItem, ByVal portType As String)
        If TreeUtils.GetNodeType(dstTreeNode) = SDS_Globals.NodeType.AvailableFilerPorts Then
            If helper.isPortused(TreeUtils.GetNodeID(dstTreeNode)) Then
                Return False
            Else
                Dim shelfstk As FilerDataSet.ShelfStackRow = FilerDS.ShelfStack.FindByStackID(stack.stackID)
                Dim filerID As Integer
                ' Which filer the target port belongs to depends only on which tree holds the
                ' node.
                If dstTreeNode.TreeView Is TreeViewAdv_PrimaryInitPorts Then
                    filerID = primaryID
                Else
                    filerID = partnerID
                End If

                ' A value of -1 means that side is not cabled yet. An Out port must go to the same
                ' filer as the opposite In port. For example, with In A on filer 5, Out B dropped
                ' on a filer 7 port is refused.
                If portType = "Out B" And shelfstk.InAFilerID > -1 And filerID <> shelfstk.InAFilerID Then
                    Return False
                End If
                If portType = "Out A" And shelfstk.InBFilerID > -1 And filerID <> shelfstk.InBFilerID Then
                    Return False
                End If
                Return True
            End If
        ElseIf TreeUtils.GetNodeType(dstTreeNode) = SDS_Globals.NodeType.FcSwitchPorts Then
            ' Despite its name, this holds the switch port row under the pointer, not a shelf
            ' stack.
            Dim shelfstk As FilerDataSet.FCSwitchPortRow = FilerDS.FCSwitchPort.FindByPortID(TreeUtils.GetNodeID(dstTreeNode))
            If shelfstk IsNot Nothing Then
                If helper.MakeConnectedItemName(shelfstk) <> "" Then
                    Return False
                Else
                    Return True
                End If
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Accepts only a Label payload and shows it as a copy. Any other payload gets a message box
    ''' once per drag, and the cursor stays at None.
    ''' </summary>
    Public Sub DiskType_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) _
   Handles ComboBox_DiskType_6.DragOver, ComboBox_DiskType_5.DragOver, ComboBox_DiskType_4.DragOver, ComboBox_DiskType_3.DragOver, ComboBox_DiskType_2.DragOver, ComboBox_DiskType_1.DragOver
        Dim DropTarget As ComboBox = TryCast(sender, ComboBox)  ' grabs the sending control
        ' Set before the Try, so an exception from GetData leaves the drop refused.
        e.Effect = DragDropEffects.None  ' controls the cursor
        Try
            ' this line tests to make sure the data is of correct format
            Dim x As Label = e.Data.GetData(GetType(System.Windows.Forms.Label))
            If Not x Is Nothing Then
                e.Effect = DragDropEffects.Copy
            Else
                If e.Data IsNot lastRefusedDragData Then
                    lastRefusedDragData = e.Data
                    MsgBox("Drag and drop is not allowed")
                End If
            End If
        Catch exp As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Selects the combo item whose text equals the dragged label's trimmed Tag. If no item
    ''' matches, the current selection stays as it was.
    ''' </summary>
    Public Sub DiskType_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) _
   Handles ComboBox_DiskType_6.DragDrop, ComboBox_DiskType_5.DragDrop, ComboBox_DiskType_4.DragDrop, ComboBox_DiskType_3.DragDrop, ComboBox_DiskType_2.DragDrop, ComboBox_DiskType_1.DragDrop
        Dim DropTarget As ComboBox = TryCast(sender, ComboBox)  ' grabs the sending control
        Dim dragType As String = CType(e.Data.GetData(GetType(System.Windows.Forms.Label)), Label).Tag.Trim
        For Each t As String In DropTarget.Items
            If t = dragType Then
                DropTarget.SelectedItem = t
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Assigns the hovered controller port to the side of the selected stack named by the dragged
    ''' label's text, and can also tie a paired port on the other controller.
    ''' </summary>
    Private Sub TreeViewAdv_InitPorts_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) _
    Handles TreeViewAdv_PrimaryInitPorts.DragDrop, TreeViewAdv_PartnerInitPorts.DragDrop
        ' Only Label payloads change data, but Updated is still raised after this block either
        ' way.
        If e.Data.GetDataPresent(GetType(System.Windows.Forms.Label).ToString, False) Then
            Dim tv As TreeViewAdv = TryCast(sender, TreeViewAdv)
            Dim p As Point = tv.PointToClient(New Point(e.X, e.Y))
            Dim node As TreeNodeAdv = tv.GetNodeAtPoint(p)
            Dim id = TreeUtils.GetNodeID(node)
            Dim stack As stackItem
            ' Relies on a stack being selected; the port labels start a drag only when one is.
            stack = CType(ListBox_StackList.SelectedItem, stackItem)

            Dim shelfstack As FilerDataSet.ShelfStackRow = FilerDS.ShelfStack.FindByStackID(stack.stackID)
            Dim initPort As FilerDataSet.FilerPortRow = FilerDS.FilerPort.FindByPortID(id)
            Dim filerID As Integer  'destination filer ID
            ' The other controller's filer, used for tying; -1 when there is no partner.
            Dim tieFilerID As Integer 'filer ID of the partner node
            If tv Is TreeViewAdv_PrimaryInitPorts Then
                filerID = primaryID
                tieFilerID = partnerID
            Else
                filerID = partnerID
                tieFilerID = primaryID
            End If
            ' Holds the row edits until EndEdit so that the In/Out changes apply together.
            shelfstack.BeginEdit()
            Select Case CType(e.Data.GetData(GetType(System.Windows.Forms.Label)), Label).Text
                Case "In A"
                    ' Releases the port this side held before, through the helper, so reassigning
                    ' a side never leaves its old port marked used.
                    If shelfstack.InAFilerPortID > -1 Then helper.setFilerPortStatus(shelfstack.InAFilerPortID, False)
                    shelfstack.InAFilerID = filerID
                    shelfstack.InAFilerPortID = CInt(id)
                    ' With tying on, the port with the same PortName on the other controller
                    ' becomes this stack's In B, but only if that port is free. For example, In A
                    ' dropped on primary port "0a" also cables partner port "0a" as In B.
                    ' Apostrophes are doubled for the DataTable.Select filter.
                    If CheckBox_TieA.Checked And tieFilerID > -1 Then
                        Dim initPorts As FilerDataSet.FilerPortRow() = FilerDS.FilerPort.Select("filerid = " & tieFilerID & " And portname='" & initPort.PortName.Replace("'", "''") & "'")
                        If initPorts.Length > 0 Then
                            If Not initPorts(0).Used Then
                                shelfstack.InBFilerID = tieFilerID
                                If shelfstack.InBFilerPortID > -1 Then helper.setFilerPortStatus(shelfstack.InBFilerPortID, False)
                                shelfstack.InBFilerPortID = initPorts(0).PortID
                                initPorts(0).Used = True
                                Label_OutAPort.Enabled = True
                            End If
                        End If
                    End If
                    ' Once In A is set, Out B is available, matching the same-filer rule in
                    ' isDroppable.
                    Label_OutBPort.Enabled = True
                Case "In B"
                    If shelfstack.InBFilerPortID > -1 Then helper.setFilerPortStatus(shelfstack.InBFilerPortID, False)
                    shelfstack.InBFilerID = filerID
                    shelfstack.InBFilerPortID = CInt(id)
                    ' Mirrors the In A case: the same-named free port on the other controller
                    ' becomes In A. The In ports use CheckBox_TieA here too.
                    If CheckBox_TieA.Checked And tieFilerID > -1 Then
                        Dim initPorts As FilerDataSet.FilerPortRow() = FilerDS.FilerPort.Select("filerid = " & tieFilerID & " And portname='" & initPort.PortName.Replace("'", "''") & "'")
                        If initPorts.Length > 0 Then
                            If Not initPorts(0).Used Then
                                shelfstack.InAFilerID = tieFilerID
                                If shelfstack.InAFilerPortID > -1 Then helper.setFilerPortStatus(shelfstack.InAFilerPortID, False)
                                shelfstack.InAFilerPortID = initPorts(0).PortID
                                initPorts(0).Used = True
                                Label_OutBPort.Enabled = True
                            End If
                        End If
                    End If
                    Label_OutAPort.Enabled = True
                ' Out ports store only port IDs. Their filer is checked in isDroppable against the
                ' opposite In side, and no filer ID is written here.
                Case "Out A"
                    If shelfstack.OutAFilerPortID > -1 Then helper.setFilerPortStatus(shelfstack.OutAFilerPortID, False)
                    shelfstack.OutAFilerPortID = CInt(id)
                    ' Out ties use CheckBox_TieBPorts: a free port with the same name on the other
                    ' controller becomes Out B.
                    If CheckBox_TieBPorts.Checked And tieFilerID > -1 Then
                        Dim initPorts As FilerDataSet.FilerPortRow() = FilerDS.FilerPort.Select("filerid = " & tieFilerID & " And portname='" & initPort.PortName.Replace("'", "''") & "'")
                        If initPorts.Length > 0 Then
                            If Not initPorts(0).Used Then
                                If shelfstack.OutBFilerPortID > -1 Then helper.setFilerPortStatus(shelfstack.OutBFilerPortID, False)
                                shelfstack.OutBFilerPortID = initPorts(0).PortID
                                initPorts(0).Used = True
                            End If
                        End If
                    End If
                Case "Out B"
                    If shelfstack.OutBFilerPortID > -1 Then helper.setFilerPortStatus(shelfstack.OutBFilerPortID, False)
                    shelfstack.OutBFilerPortID = id
                    ' Mirrors Out A: a free port with the same name on the other controller
                    ' becomes Out A.
                    If CheckBox_TieBPorts.Checked And tieFilerID > -1 Then
                        Dim initPorts As FilerDataSet.FilerPortRow() = FilerDS.FilerPort.Select("filerid = " & tieFilerID & " And portname='" & initPort.PortName.Replace("'", "''") & "'")
                        If initPorts.Length > 0 Then
                            If Not initPorts(0).Used Then
                                If shelfstack.OutAFilerPortID > -1 Then helper.setFilerPortStatus(shelfstack.OutAFilerPortID, False)
                                shelfstack.OutAFilerPortID = initPorts(0).PortID
                                initPorts(0).Used = True
                            End If
                        End If
                    End If
            End Select
            shelfstack.EndEdit()
            ' The dropped port is marked used last, after any tied port.
            initPort.Used = True
            ' Accepting changes commits the edits so that the repopulated trees read the new port
            ' state from the dataset.
            FilerDS.ShelfStack.AcceptChanges()
            FilerDS.FilerPort.AcceptChanges()
            populateInitPort(primaryID, TreeViewAdv_PrimaryInitPorts)
            ' The partner tree is rebuilt only when a partner controller exists.
            If partnerID > -1 Then
                populateInitPort(partnerID, TreeViewAdv_PartnerInitPorts)
            End If
        End If
        RaiseEvent Updated(Me, Nothing)
    End Sub

    ''' <summary>
    ''' Connects the selected stack to the FC switch port under the pointer, then connects the port
    ''' with the same name on the cluster's paired switch.
    ''' </summary>
    Private Sub TreeViewAdv_SwitchPorts_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) _
    Handles TreeViewAdv_SwitchPorts_A.DragDrop, TreeViewAdv_SwitchPorts_B.DragDrop
        Dim tv As TreeViewAdv = TryCast(sender, TreeViewAdv)
        Dim p As Point = tv.PointToClient(New Point(e.X, e.Y))
        Dim node As TreeNodeAdv = tv.GetNodeAtPoint(p)
        ' Uses the non-short-circuit And, so both sides are always evaluated; a drop with no node
        ' or no selected stack does nothing and raises no Updated.
        If node IsNot Nothing And ListBox_StackList.SelectedItem IsNot Nothing Then
            Dim id = TreeUtils.GetNodeID(node)
            Dim switchPort As FilerDataSet.FCSwitchPortRow = FilerDS.FCSwitchPort.FindByPortID(id)
            Dim filerID As Long
            Dim switchnum As Integer
            ' Tree A maps to the primary filer and switch number 2, and tree B maps to the partner
            ' and switch number 4; these numbers select the second switch in the lookup below.
            If tv Is TreeViewAdv_SwitchPorts_A Then
                filerID = primaryID
                switchnum = 1 * 2
            ElseIf tv Is TreeViewAdv_SwitchPorts_B Then
                filerID = partnerID
                switchnum = 2 * 2
            End If
            Dim stack As stackItem
            stack = CType(ListBox_StackList.SelectedItem, stackItem)
            Dim shelfstack As FilerDataSet.ShelfStackRow = FilerDS.ShelfStack.FindByStackID(stack.stackID)
            shelfstack.BeginEdit()
            ' Only InAFilerID is written, whichever tree took the drop, together with the switch
            ' port name.
            shelfstack.InAFilerID = filerID
            shelfstack.SwitchPortName = switchPort.Name()
            shelfstack.EndEdit()
            FilerDS.ShelfStack.AcceptChanges()
            'link the two ports together.
            helper.MakeSwitchPortConnection(switchPort.PortID, NodeType.DiskShelfStack, shelfstack.StackID)

            'get the other switch port
            Try
                ' Index (0) throws when no switch or no same-named port matches. The empty Catch
                ' then skips the second connection and keeps the first one.
                Dim switchrow As FilerDataSet.FMCLusterSwitchRow = FilerDS.FMCLusterSwitch.Select("clusterid=" & clusterID & " And switchnumber=" & switchnum)(0)
                Dim otherSwitchPort As FilerDataSet.FCSwitchPortRow = FilerDS.FCSwitchPort.Select("switchid=" & switchrow.SwitchID() & " And name='" & switchPort.Name.Replace("'", "''") & "'")(0)
                If otherSwitchPort IsNot Nothing Then helper.MakeSwitchPortConnection(otherSwitchPort.PortID, NodeType.DiskShelfStack, shelfstack.StackID)
            Catch ex As Exception

            End Try
            ' Accepted after both connections so the rebuilt switch trees show the new links.
            FilerDS.FCSwitchPort.AcceptChanges()
            populateSwitchPorts(clusterID)
            RaiseEvent Updated(Me, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Declared with upper bound 6, so indices run 0 to 6. The constructor fills 1 to 6 and index 0
    ''' stays Nothing, so loops must run 1 To 6.
    ''' </summary>
    Private CabinetNumbers(6) As NumericUpDown
    Private CabinetSlots(6) As NumericUpDown
    Private DiskTypes(6) As ComboBox
    Private GroupCabinetNumber As Long = 1
    Private DiskCounts(6) As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Refuses the drop unless the payload is a Label and isDroppable accepts the hovered node for
    ''' that label's port type.
    ''' </summary>
    Private Sub TreeViewAdvInitPorts_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) _
  Handles TreeViewAdv_PrimaryInitPorts.DragOver, TreeViewAdv_PartnerInitPorts.DragOver
        Try
            Dim x As Label = e.Data.GetData(GetType(System.Windows.Forms.Label))
            If Not x Is Nothing Then
                Dim tv As TreeViewAdv = TryCast(sender, TreeViewAdv)
                Dim p As Point = tv.PointToClient(New Point(e.X, e.Y))
                Dim node As TreeNodeAdv = tv.GetNodeAtPoint(p)
                ' The label's Text ("In A", "Out B" and so on) is the port type that the Out-side
                ' filer rule in isDroppable checks.
                Dim portType As String = CType(e.Data.GetData(GetType(System.Windows.Forms.Label)), Label).Text
                If node IsNot Nothing Then
                    If isDroppable(node, CType(ListBox_StackList.SelectedItem, stackItem), portType) Then
                        e.Effect = DragDropEffects.Copy
                        node.TextColor = Color.Blue
                        ' The earlier node is reset only when the pointer reaches a new one, so
                        ' repeated DragOver events on one node cause no flicker.
                        If lastNode IsNot node Then
                            If lastNode IsNot Nothing Then lastNode.TextColor = Color.Black
                            lastNode = node
                        End If
                    Else
                        e.Effect = DragDropEffects.None
                    End If
                Else
                    e.Effect = DragDropEffects.None
                End If
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Gates switch-tree drops on a selected stack and on isDroppable for the hovered node.
    ''' </summary>
    Private Sub TreeViewAdvSwitchPorts_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) _
  Handles TreeViewAdv_SwitchPorts_A.DragOver, TreeViewAdv_SwitchPorts_B.DragOver
        Try
            If ListBox_StackList.SelectedItem IsNot Nothing Then
                Dim tv As TreeViewAdv = TryCast(sender, TreeViewAdv)
                Dim p As Point = tv.PointToClient(New Point(e.X, e.Y))
                Dim node As TreeNodeAdv = tv.GetNodeAtPoint(p)
                If Not node Is Nothing Then
                    If ListBox_StackList.SelectedItem IsNot Nothing Then
                        ' Nothing is passed as the port type because the switch-port branch of
                        ' isDroppable ignores it.
                        If isDroppable(node, CType(ListBox_StackList.SelectedItem, stackItem), Nothing) Then
                            e.Effect = DragDropEffects.Copy
                            node.TextColor = Color.Blue
                            If lastNode IsNot node Then
                                If lastNode IsNot Nothing Then lastNode.TextColor = Color.Black
                                lastNode = node
                            End If
                        Else
                            e.Effect = DragDropEffects.None
                        End If
                    Else
                        e.Effect = DragDropEffects.None
                    End If
                End If
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private currentStackID As Long = -1
    Private currentClusterName As String = ""


    Private isFMC As Boolean = False  'indicates whether the filer controller is FMC method or not 
    Private isPopulating As Boolean = False
    Private lastRefusedDragData As IDataObject
    Private Declare Function DestroyIcon Lib "user32.dll" (ByVal hIcon As IntPtr) As Boolean

    ''' <summary>
    ''' The flag set here lets MouseMove tell a drag from a plain click.
    ''' </summary>
    Public Sub DiskLabel_MouseDown(ByVal sender As Object, _
                                  ByVal e As System.Windows.Forms.MouseEventArgs) _
                                   Handles Label_300FC.MouseDown, Label_450FC.MouseDown, Label_500ATA.MouseDown, Label_750ATA.MouseDown, Label_1000ATA.MouseDown, Label_144FC.MouseDown
        mouseIsDown = True

    End Sub

    Private Sub DiskLabel_MouseMove(ByVal sender As Object, _
                                   ByVal e As System.Windows.Forms.MouseEventArgs) _
                                   Handles Label_300FC.MouseMove, Label_450FC.MouseMove, Label_500ATA.MouseMove, Label_750ATA.MouseMove, Label_1000ATA.MouseMove, Label_144FC.MouseMove
        ' The first move while the button is down starts the drag. DoDragDrop does not return
        ' until the drop ends, and clearing the flag afterwards keeps MouseUp from also treating
        ' it as a click.
        If mouseIsDown = True Then
            sender.DoDragDrop(DirectCast(sender, Label), DragDropEffects.Copy)

        End If
        mouseIsDown = False

    End Sub
    ''' <summary>
    ''' A press with no move still has the flag set and counts as a click. The label's Tag goes into
    ''' the first combo, from 1 to 6, with nothing selected; for example, with shelves 1 and 2 set,
    ''' shelf 3 gets it. If all six are set, nothing changes.
    ''' </summary>
    Private Sub HandleQuickLink_Click(sender As Object, e As MouseEventArgs) Handles Label_144FC.MouseUp, Label_300FC.MouseUp, Label_450FC.MouseUp, Label_500ATA.MouseUp, Label_750ATA.MouseUp, Label_1000ATA.MouseUp
        If mouseIsDown = True Then
            Dim item As String = CType(sender, Label).Tag
            If Not item Is Nothing Then
                For i As Integer = 1 To 6
                    If DiskTypes(i).SelectedItem Is Nothing Then
                        DiskTypes(i).SelectedItem = item
                        Exit For
                    End If
                Next
            End If
        End If
        mouseIsDown = False
    End Sub
    ''' <summary>
    ''' Port labels start dragging on MouseDown, with no move needed, but only when a stack is
    ''' selected and that stack is not empty.
    ''' </summary>
    Public Sub InOutPortLabel_MouseDown(ByVal sender As Object, _
                                        ByVal e As System.Windows.Forms.MouseEventArgs) _
                                        Handles Label_OutAPort.MouseDown, Label_OutBPort.MouseDown, Label_InBPort.MouseDown, Label_InAPort.MouseDown
        Dim selectedStack As stackItem = ListBox_StackList.SelectedItem
        If selectedStack IsNot Nothing Then
            If Not helper.isShelfStackEmpty(selectedStack.stackID) Then
                sender.DoDragDrop(DirectCast(sender, Label), DragDropEffects.Copy)
            Else
                If helper.isShelfStackEmpty(selectedStack.stackID) Then
                    MsgBox("Drag and drop is not allowed when Stack is empty. Please add diskshelf to this stack first. ")
                End If

            End If
        End If
    End Sub
    ''' <summary>
    ''' Only the chosen family's labels (ATA or FC) stay enabled and bold. New Font(font, style)
    ''' copies the font with the new style. The combo lists are refreshed after the labels are
    ''' updated.
    ''' </summary>
    Private Sub RadioButton_FCATA_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
         Handles RadioButton_FC.CheckedChanged, RadioButton_ATA.CheckedChanged
        Label_1000ATA.Enabled = RadioButton_ATA.Checked
        Label_500ATA.Enabled = RadioButton_ATA.Checked
        Label_750ATA.Enabled = RadioButton_ATA.Checked
        Label_144FC.Enabled = RadioButton_FC.Checked
        Label_300FC.Enabled = RadioButton_FC.Checked
        Label_450FC.Enabled = RadioButton_FC.Checked

        Label_144FC.Font = New System.Drawing.Font(Label_144FC.Font, IIf(RadioButton_FC.Checked, Drawing.FontStyle.Bold, Drawing.FontStyle.Regular))
        Label_300FC.Font = New System.Drawing.Font(Label_300FC.Font, IIf(RadioButton_FC.Checked, Drawing.FontStyle.Bold, Drawing.FontStyle.Regular))
        Label_450FC.Font = New System.Drawing.Font(Label_450FC.Font, IIf(RadioButton_FC.Checked, Drawing.FontStyle.Bold, Drawing.FontStyle.Regular))
        Label_1000ATA.Font = New System.Drawing.Font(Label_1000ATA.Font, IIf(RadioButton_ATA.Checked, Drawing.FontStyle.Bold, Drawing.FontStyle.Regular))
        Label_500ATA.Font = New System.Drawing.Font(Label_500ATA.Font, IIf(RadioButton_ATA.Checked, Drawing.FontStyle.Bold, Drawing.FontStyle.Regular))
        Label_750ATA.Font = New System.Drawing.Font(Label_750ATA.Font, IIf(RadioButton_ATA.Checked, Drawing.FontStyle.Bold, Drawing.FontStyle.Regular))

        PopulateDiskTypeComboBoxes()
    End Sub
    'Buttons to speed up cabinet entry
    Private Sub Button_CabinetTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_CabinetTop.Click
        ' Fills the slots upward from 21 plus the offset in steps of 3; with offset 0, shelves 1
        ' to 6 get 24, 27, 30, 33, 36 and 39. NumericUpDown.Value throws if a result falls outside
        ' a control's Minimum to Maximum.
        Dim Starting As Long = 21 + ASPEN_Settings("OptionCabinetStartOffset")
        For count As Long = 1 To 6 Step 1
            CabinetSlots(count).Value = Starting + (count * 3)
        Next
    End Sub
    Private Sub Button_CabinetBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_CabinetBottom.Click
        ' Fills the slots downward from 18 plus the offset; with offset 0, shelves 1 to 6 get 15,
        ' 12, 9, 6, 3 and 0.
        Dim Starting As Long = 18 + ASPEN_Settings("OptionCabinetStartOffset")
        For count As Long = 1 To 6 Step 1
            CabinetSlots(count).Value = Starting - (count * 3)
        Next
    End Sub

    Public Sub New()
        InitializeComponent()
        ' The warning bitmap's handle is turned into the error provider's icon; the provider keeps a
        ' copy and the Windows handle is destroyed (user32 exists on Windows only).
        Dim hIcon As IntPtr = My.Resources.Resource1.Alert_or_Warning_1_16_n_p.GetHicon()
        ErrorProvider2.Icon = CType(System.Drawing.Icon.FromHandle(hIcon).Clone(), System.Drawing.Icon)
        If Environment.OSVersion.Platform = PlatformID.Win32NT Then DestroyIcon(hIcon)
        ' The arrays can be filled only after InitializeComponent has created the controls; from
        ' then on the handlers can reach shelf n through index n.
        DiskTypes(1) = ComboBox_DiskType_1
        DiskTypes(2) = ComboBox_DiskType_2
        DiskTypes(3) = ComboBox_DiskType_3
        DiskTypes(4) = ComboBox_DiskType_4
        DiskTypes(5) = ComboBox_DiskType_5
        DiskTypes(6) = ComboBox_DiskType_6
        CabinetNumbers(1) = NumericUpDown_Cabinet_1
        CabinetNumbers(2) = NumericUpDown_Cabinet_2
        CabinetNumbers(3) = NumericUpDown_Cabinet_3
        CabinetNumbers(4) = NumericUpDown_Cabinet_4
        CabinetNumbers(5) = NumericUpDown_Cabinet_5
        CabinetNumbers(6) = NumericUpDown_Cabinet_6
        CabinetSlots(1) = NumericUpDown_Slot_1
        CabinetSlots(2) = NumericUpDown_Slot_2
        CabinetSlots(3) = NumericUpDown_Slot_3
        CabinetSlots(4) = NumericUpDown_Slot_4
        CabinetSlots(5) = NumericUpDown_Slot_5
        CabinetSlots(6) = NumericUpDown_Slot_6
        DiskCounts(1) = NumericUpDown_DiskCount_1
        DiskCounts(2) = NumericUpDown_DiskCount_2
        DiskCounts(3) = NumericUpDown_DiskCount_3
        DiskCounts(4) = NumericUpDown_DiskCount_4
        DiskCounts(5) = NumericUpDown_DiskCount_5
        DiskCounts(6) = NumericUpDown_DiskCount_6
        ' -1 stands for no filer. The drop handlers test partnerID > -1 (through tieFilerID or
        ' directly) before using the partner.
        primaryID = -1
        partnerID = -1
        mouseIsDown = False
    End Sub

End Class
