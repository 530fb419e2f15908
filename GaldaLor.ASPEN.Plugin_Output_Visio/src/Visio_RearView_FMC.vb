Imports GaldaLor.ASPEN.CalreRix
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Visio.VisSectionIndices
Imports Microsoft.Office.Interop.Visio.VisRowIndices
Imports Microsoft.Office.Interop.Visio.VisCellIndices

Public Class Visio_RearView_FMC
    Inherits Visio_RearView

#Region "FMC Global Variables"
    ''' <summary>
    ''' Counts the shelf stacks already placed on side A. DrawShelf reads it to give each new A-side
    ''' stack the next box number and then increments it, so it must persist across DrawShelf calls.
    ''' </summary>
    Private StackCountA As Long = 1     'Stuffs Visio_Utils.location... needs to be global
    ''' <summary>
    ''' Same counter for stacks whose LocationAB is not "A".
    ''' </summary>
    Private StackCountB As Long = 1
#End Region

#Region "FMC Functions"


    'Constructor
    Public Sub New(ByVal proj As CalreRix.SDSProject, ByVal cluster As CalreRix.FilerDataSet.StorageSystemRow)
        MyBase.New(proj, cluster)
    End Sub

    ''' <summary>
    ''' Builds one cabling page for the cluster in ssrow. Order matters: controllers and their cards
    ''' must exist before switch connections look them up, and switches must be dropped before both
    ''' the switch connections and the shelves look them up by name.
    ''' </summary>
    Public Overrides Sub DoRearView()
        StackCountA = filerDS.ShelfStack.Select("ClusterID = " & ssrow.ClusterID).Length
        StackCountB = filerDS.ShelfStack.Select("ClusterID = " & ssrow.ClusterID).Length


        'Immediate bug fixes for 3Par FMC diagrams
        StackCountA = 1
        StackCountB = 1

        ClusterName = ssrow.ClusterName

        ' The shape dictionaries and stack coordinates are emptied so a repeated call on the same
        ' instance starts without old keys; a leftover controller hostname would otherwise trigger
        ' the duplicate-name message and stop that controller's drawing.
        ControllerShapes.Clear()
        fmcStackCoordinates.Clear()

        ' Both counters end at 0 whatever the earlier assignments gave, so the first stack placed
        ' on each side gets box number 1 in DrawShelf.
        StackCountA = 0
        StackCountB = 0

        PCICardShapes.Clear()
        FCSwitchShapes.Clear()

        ' Page name and title both come from the cluster name, and every later drop and draw goes
        ' to currentPageObj, so the page must exist first.
        currentPageObj = make_new_page("Cabling Diagram for " & ClusterName, "Cabling Diagram for " & ClusterName, Project.ProjectName)

        ' Scale is set before any shape is dropped, so all positions below are placed under it.
        change_scale_to_34inch_per_foot()
        SetScale(0.75)

        ' The primary controller takes the left position and its partner, with partner=True, the
        ' right one.
        visoutput_filers_rear(ssrow.PrimaryFilerID)
        visoutput_filers_rear(ssrow.PartnerFilerID, True)
        visoutput_fcswitch_rear(ssrow.ClusterID)
        visoutput_fcswitchConnections(ssrow.ClusterID)
        ' Only the primary controller ID is passed, but the override uses it only to reach the
        ' cluster, so every stack of the cluster is drawn.
        visoutput_shelves_rear(ssrow.PrimaryFilerID)

        'stupid bug fix: Visio doesn't line up most of time
        Dim shpBoxLine As Visio.Shape = currentPageObj.DrawLine(Inches(87.6), Inches(126), Inches(87.6), Inches(12))
        ' A vertical line at a fixed x of 87.6 inches, from 126 down to 12 inches, is drawn at
        ' 2.16 pt whatever the number of controllers, switches or stacks.
        shpBoxLine.CellsSRC(visSectionObject, visRowLine, visLineWeight).FormulaU = "2.16 pt"


        ' The legend is dropped last, so its entries lie above the diagram shapes.
        FMC_legend()


    End Sub
    ''' <summary>
    ''' Draws every shelf of every stack in the controller's cluster; ControllerID serves only to
    ''' reach ClusterID. Stacks are visited in the order Select returns them, and that order decides
    ''' the box number each stack receives in DrawShelf.
    ''' </summary>
    Public Overrides Sub visoutput_shelves_rear(ByVal ControllerID As Long)

        'order of shelves depends on Flexible Stackables type of cabling
        Dim ClusterID As Long = filerDS.Filer.FindByFilerID(ControllerID).ClusterID


        'get all shelves in the given set of stack
        ' for FMC only


        Dim shelf As FilerDataSet.DiskShelfRow
        Dim stack As FilerDataSet.ShelfStackRow

        For Each stack In filerDS.ShelfStack.Select("ClusterID = " & ClusterID)

            For Each shelf In filerDS.DiskShelf.Select("StackID = " & stack.StackID)
                ' -1 is passed as the sequence; placement comes from the stack's box mapping and
                ' the shelf's ShelfID.
                DrawShelf(shelf.DiskShelfID, -1)
            Next
        Next

    End Sub

    ''' <summary>
    ''' Drops one switch shape per FMC switch row of the cluster and registers it by switch name.
    ''' Side A puts x at 63 and any other side at 92; an even SwitchNumber puts y at 60, an odd one
    ''' at 80; then x moves 9.5 right. Example: side B, switch 3 lands at (101.5, 80).
    ''' </summary>
    Sub visoutput_fcswitch_rear(ByVal ClusterID As Long)
        Dim shpFlexishelf As Visio.Shape
        Dim fcSwitch As FilerDataSet.FMCLusterSwitchRow
        Dim Xfcswitch As Double
        Dim YfcSwitch As Double
        Dim fcswitchVisioName As String

        For Each fcSwitch In filerDS.FMCLusterSwitch.Select("ClusterID = " & ClusterID)

            If fcSwitch.LocationAB = "A" Then
                Xfcswitch = 63
            Else
                Xfcswitch = 92
            End If


            If fcSwitch.SwitchNumber Mod 2 = 0 Then
                YfcSwitch = 60
            Else
                YfcSwitch = 80
            End If

            Xfcswitch = Xfcswitch + 9.5 'move over a bit

            ' Model 200E gives master "Silkworm 200E.full", any other model M gives "Silkworm
            ' Mfull" with no dot; a master of that exact name must exist in brocade_Stencil or the
            ' drop fails.
            fcswitchVisioName = "Silkworm " & fcSwitch.FCSwitchRow.Model
            If fcSwitch.FCSwitchRow.Model = "200E" Then
                fcswitchVisioName = fcswitchVisioName & ".full"
            Else
                fcswitchVisioName = fcswitchVisioName & "full"
            End If

            shpFlexishelf = currentPageObj.Drop(brocade_Stencil.Masters.Item(fcswitchVisioName), Xfcswitch, YfcSwitch)

            ' The switch name is the key visoutput_fcswitchConnections and DrawShelf use to find
            ' this shape.
            FCSwitchShapes.Add(fcSwitch.FCSwitchRow.Name, shpFlexishelf)

            ' LocationAB is passed so the label sits to the left of side A switches and to the
            ' right of the others.
            label_switch_rear(shpFlexishelf, fcSwitch.FCSwitchRow.Name, fcSwitch.LocationAB)


        Next

    End Sub

#Region "DrawFCSwitches"

    ''' <summary>
    ''' Walks every port of every FMC switch in the cluster and draws by what the port is connected
    ''' to: another switch port gives an ISL line, a controller port a blue line to either an
    ''' expansion card or the controller head. Other connection types draw nothing.
    ''' </summary>
    Sub visoutput_fcswitchConnections(ByVal ClusterID As Long)
        Dim shpOutboardFCSwitch As Visio.Shape = Nothing
        Dim shpStorageSystem As Visio.Shape = Nothing
        Dim fcSwitch As FilerDataSet.FMCLusterSwitchRow
        Dim switchPort, relatedSwitchPort As FilerDataSet.FCSwitchPortRow
        Dim relatedFC As FilerDataSet.FilerPortRow

        For Each fcSwitch In filerDS.FMCLusterSwitch.Select("ClusterID = " & ClusterID)

            For Each switchPort In filerDS.FCSwitchPort.Select("SwitchID = " & fcSwitch.SwitchID)

                '*********Connected Item Class**********
                Select Case switchPort.ConnectedItemType
                    Case SDS_Globals.NodeType.FCSwitchPort
                        ' Here ConnectedItemID is a switch port ID; both switches are found by
                        ' name, and the line is drawn only when both shapes were dropped earlier.
                        relatedSwitchPort = filerDS.FCSwitchPort.FindByPortID(switchPort.ConnectedItemID)

                        Call FCSwitchShapes.TryGetValue(switchPort.FCSwitchRow.Name, shpStorageSystem)
                        Call FCSwitchShapes.TryGetValue(relatedSwitchPort.FCSwitchRow.Name, shpOutboardFCSwitch)
                        If Not (shpStorageSystem Is Nothing) AndAlso _
                           Not (shpOutboardFCSwitch Is Nothing) Then
                            Draw_ISL_line_FMC(shpStorageSystem, "Connections.Port" & switchPort.Name, _
                                          shpOutboardFCSwitch, "Connections.Port" & relatedSwitchPort.Name, "RGB(108,108,255)")
                        End If
                    Case SDS_Globals.NodeType.FilerPort
                        '*********Switch to Controller Connections***********************
                        Call FCSwitchShapes.TryGetValue(switchPort.FCSwitchRow.Name, shpOutboardFCSwitch)

                        'the connected item id is actually filerportID
                        relatedFC = filerDS.FilerPort.FindByPortID(switchPort.ConnectedItemID)

                        ' A nonzero slot means the port is on an expansion card, found under the
                        ' key hostname:slot; slot 0 means the port is on the head itself, found by
                        ' hostname alone.
                        If Not (relatedFC Is Nothing) AndAlso relatedFC.Slot <> 0 Then
                            Call PCICardShapes.TryGetValue(relatedFC.FilerRow.Hostname & ":" & relatedFC.Slot, shpStorageSystem)
                            ' The card connector uses only the second character of the port name,
                            ' so port "1a" becomes "Connections.Port_a".
                            Call DrawFCLineFMC(shpOutboardFCSwitch, "Connections.Port" & switchPort.Name, _
                                            shpStorageSystem, "Connections.Port_" & relatedFC.PortName.Substring(1, 1), "Blue")
                        ElseIf Not (relatedFC Is Nothing) Then
                            ' Head ports use the whole port name as the connector suffix, so "0c"
                            ' gives "Connections.Port_0c".
                            Call ControllerShapes.TryGetValue(relatedFC.FilerRow.Hostname, shpStorageSystem)
                            Call DrawFCLineFMC(shpOutboardFCSwitch, "Connections.Port" & switchPort.Name, _
                                            shpStorageSystem, "Connections.Port_" & relatedFC.PortName, "Blue")
                        End If
                    ' Initiator and target port types and unconnected ports (-1) are left undrawn.
                    Case SDS_Globals.NodeType.FCPort_Initiator

                    Case SDS_Globals.NodeType.FCPort_Target

                    Case -1
                        'not connected


                End Select

            Next

        Next
    End Sub

#End Region
    ''' <summary>
    ''' Draws one controller at x 45 for the primary or 130 for the partner, y 65. For a
    ''' single-enclosure system a chassis is dropped and the head placed inside it; otherwise the
    ''' head stands alone. The head is registered by hostname and the chassis by hostname plus "
    ''' Chassis".
    ''' </summary>
    Public Overrides Sub visoutput_filers_rear(ByVal ControllerID As Long, Optional ByVal partner As Boolean = False)
        Dim shpChassis As Visio.Shape = Nothing
        Dim shpHead As Visio.Shape
        Dim header As String
        Dim IsSingleEnclosure As Boolean = False
        Dim storageController As FilerDataSet.FilerRow = filerDS.Filer.FindByFilerID(ControllerID)

        IsSingleEnclosure = ASPEN_Util.isSingleEnclosure(storageController.StorageSystemRow, "")

        'Order of making controller drawing matters, Make chassis, if any, first to put head on top of it
        Dim XChassis As Double
        If partner = False Then
            XChassis = 45
        Else
            XChassis = 130
        End If
        Dim YChassis As Double = 65

        If IsSingleEnclosure = True Then
            Dim key As String = storageController.Hostname & " Chassis"
            ' The chassis must exist first because make_head_rear_container places the head inside
            ' it.
            shpChassis = make_chassis_rear(XChassis, YChassis, storageController.Model)


            ' The chassis key is added only once, so a second controller with the same hostname
            ' keeps the first chassis entry.
            If ControllerShapes.ContainsKey(key) = False Then
                ControllerShapes.Add(key, shpChassis)
            End If
        End If


        'Make controller head
        If IsSingleEnclosure = False Then
            shpHead = make_head_rear(XChassis, YChassis, storageController)
        Else
            shpHead = make_head_rear_container(shpChassis, storageController.Model)
        End If

        'label
        header = ""
        If partner = True Then
            header = storageController.Hostname & " fix me"
        End If
        ' The hostname label goes on the chassis for single enclosures and on the head otherwise,
        ' aligned Right for the partner and Left for the primary.
        If IsSingleEnclosure = False Then
            label_head_rear(shpHead, storageController.Hostname, IIf(partner = True, "Right", "Left"))
        Else
            label_head_rear(shpChassis, storageController.Hostname, IIf(partner = True, "Right", "Left"))
        End If

        'keep the reference to head
        'Killing the duplicate controller name occurance here for now, 
        'true solution would be add the 2 enclosures of the same controller name together via database change
        If ControllerShapes.ContainsKey(storageController.Hostname) = False Then
            ' Switch-to-controller lines for head ports find this shape by hostname.
            ControllerShapes.Add(storageController.Hostname, shpHead)
        Else
            ' On a repeated hostname the user is told and the method returns before DrawPCICards,
            ' so that controller's cards are neither drawn nor registered for card-port lines.
            MsgBox("Duplicate Controller names found in Dictionary")
            Exit Sub
        End If

        'draw PCI cards
        DrawPCICards(storageController, shpHead)

    End Sub

#Region "Make FMC Shelves"


    ''' <summary>
    ''' Draws one shelf with its two modules and label. A stack is mapped to a loop box on side A or
    ''' B the first time any of its shelves is drawn; later shelves reuse that box and are offset by
    ''' ShelfID. The first shelf of a stack also gets its switch lines and a loop-info table.
    ''' </summary>
    Public Overrides Sub DrawShelf(ByVal diskShelfID As Long, ByVal ShelfSequenve As Integer)

        ' in FMC there are differnt stacks, each with 2 loops
        ' each stack has the same number of shelvesd

        '-----------------------------------------------------------------------
        ' Shelf Layout
        ' Loop A Head    Loop B Head
        ' Loop A Tail    Loop B Tail
        '-----------------------------------------------------------------------

        Dim FMCS_shelf_encoderPort As String
        Dim FMCS_EncoderPort As String       ' Flexible Stackable shelf encoder, A and B are either Out or Input port of the shelf module
        Dim FMCS_controller_InPort As String        ' this is controller port connected to Loop-In of the shelf
        Dim FMCS_controller_OutPort As String       '  this is connected to Loop-Out of the next shelf
        Dim shpModuleA, shpModuleB As Visio.Shape
        Dim shfDraw As FilerDataSet.DiskShelfRow = Nothing
        Dim helper As New DBHelper(filerDS)


        ' for FMC we may need a for loop here for each box
        Dim FMCstructure As FMCShelfCoordinates
        Dim modctrlNameA As String
        Dim modctrlNameB As String
        Dim modctrlIDA As Long
        Dim modctrlIDB As Long
        Dim portA As String
        Dim portB As String

        Dim modctrlSlotA As Long
        Dim modctrlSlotB As Long

        Dim portOutA As String
        Dim portOutB As String

        Dim modctrlSlotOutA As Long
        Dim modctrlSlotOutB As Long

        Dim shpShelfs As Visio.Shape

        FMCstructure = New FMCShelfCoordinates()

        'get module controllerName and Slot
        shfDraw = filerDS.DiskShelf.FindByDiskShelfID(diskShelfID)

        'get controller/module details
        modctrlNameA = helper.GetShelfModuleController(shfDraw.StackID, "A")
        modctrlNameB = helper.GetShelfModuleController(shfDraw.StackID, "B")

        modctrlIDA = helper.GetShelfModuleControllerID(shfDraw.StackID, "A")
        modctrlIDB = helper.GetShelfModuleControllerID(shfDraw.StackID, "B")

        'get loop port details
        portA = helper.GetShelfModulePort(shfDraw.StackID, "A")
        portB = helper.GetShelfModulePort(shfDraw.StackID, "B")

        'shelf -> filer connection details
        portOutA = helper.GetShelfModulePort(shfDraw.StackID, "OutA")
        portOutB = helper.GetShelfModulePort(shfDraw.StackID, "OutB")

        'get controller physical location details
        modctrlSlotA = helper.GetShelfModuleControllerSlot(shfDraw.StackID, "A")
        modctrlSlotB = helper.GetShelfModuleControllerSlot(shfDraw.StackID, "B")

        modctrlSlotOutA = helper.GetShelfModuleControllerSlot(shfDraw.StackID, "OutA")
        modctrlSlotOutB = helper.GetShelfModuleControllerSlot(shfDraw.StackID, "OutB")


        ' change the port direction
        FMCS_EncoderPort = modctrlNameA & ":" & portA
        FMCS_shelf_encoderPort = modctrlNameB & ":" & portB

        If portOutA IsNot Nothing AndAlso portOutB IsNot Nothing Then ' for case 0 disk in stack
            FMCS_controller_InPort = modctrlNameB & ":" & portOutA
            FMCS_controller_OutPort = modctrlNameA & ":" & portOutB
        Else
            FMCS_controller_InPort = Nothing
            FMCS_controller_OutPort = Nothing
        End If

        ' Get coordinator for each stack
        ' If this stack is not mapped, then assign a new location
        If fmcStackCoordinates.TryGetValue(shfDraw.ShelfStackRow.StackID, FMCstructure) = False Then

            'Find the next location from the number of stack counts
            If shfDraw.ShelfStackRow.LocationAB = "A" Then
                ' Example: with StackCountA at 0, the first A-side stack gets box 1 and the
                ' counter becomes 1, so the next new A-side stack gets box 2; B-side stacks count
                ' separately from 1.
                FMCstructure.BoxNumber = StackCountA + 1
                FMCstructure.Location = "A"
                StackCountA += 1
            Else
                FMCstructure.BoxNumber = StackCountB + 1
                FMCstructure.Location = "B"
                StackCountB += 1
            End If

            'brand new structure
            fmcStackCoordinates.Add(shfDraw.ShelfStackRow.StackID, FMCstructure)
        End If

        'there should be FMCstructure fulfilled by now

        'get cell coordinate from FMCLoopboxLocation
        Dim boxLocation As FMCLoopBoxCoords = FMCLoopboxLocation(FMCstructure.BoxNumber, FMCstructure.Location)
        'draw the shelf body
        Dim X As Double = shelf_x(boxLocation.column)
        ' Y depends on ShelfID as well as on the box row, so shelves of one stack step 5.25 units
        ' apart inside the same box.
        Dim Y As Double = shelf_y(boxLocation.row, shfDraw.ShelfID)

        'this will draw the whole shelf group
        shpShelfs = make_shelf_rear(shfDraw.ShelfModel, shfDraw.ShelfID, X, Y)
        'add the shelf module
        shpModuleA = add_shelf_module(shpShelfs, shfDraw.ShelfModel, "A")
        ' The module shapes are kept because the first shelf of a stack connects their LoopIn
        ' connectors to the switches.
        shpModuleB = add_shelf_module(shpShelfs, shfDraw.ShelfModel, "B")

        'label shelf
        label_shelf_rear(shpShelfs, shfDraw.DiskType, shfDraw.Cabinet, shfDraw.CabinetSlot, shfDraw.ShelfID)

        ' Only the first shelf of each stack draws switch lines and the table, so each stack gets
        ' them once.
        If helper.isShelfFirstInStack(shfDraw.DiskShelfID) Then

            'label the shelf stack location only if it's the first stack
            Dim FCSwitchNameA As String = Nothing
            Dim FCSwitchNameB As String = Nothing
            Dim Xttl As Double
            Dim Yttl As Double

            ' Any exception here ends the block without a message; the shelf, modules and label
            ' already drawn stay on the page.
            Try
                ' Only switches on the stack's side are used. An even SwitchNumber cables module
                ' A's LoopIn and an odd one module B's, each to the switch port named by the
                ' stack's SwitchPortName.
                For Each switchInfo As FilerDataSet.FMCLusterSwitchRow In filerDS.FMCLusterSwitch.Select("ClusterID = " & shfDraw.ShelfStackRow.ClusterID & " AND LocationAB = '" & shfDraw.ShelfStackRow.LocationAB & "'")
                    Dim shpFCSwitch As Visio.Shape = Nothing
                    FCSwitchShapes.TryGetValue(switchInfo.FCSwitchRow.Name, shpFCSwitch)
                    If Not (shpFCSwitch Is Nothing) Then
                        If switchInfo.SwitchNumber Mod 2 = 0 Then
                            FCSwitchNameA = switchInfo.FCSwitchRow.Name
                            ' we need to draw each switch to slot connections. AND we need to know SlotNum
                            DrawFCLineFMC(shpModuleA, "Connections.LoopIn", shpFCSwitch, "Connections.Port" & shfDraw.ShelfStackRow.SwitchPortName, "RGB(255,153,0)")
                        Else
                            FCSwitchNameB = switchInfo.FCSwitchRow.Name
                            ' we need to draw each switch to slot connections. AND we need to know SlotNum
                            DrawFCLineFMC(shpModuleB, "Connections.LoopIn", shpFCSwitch, "Connections.Port" & shfDraw.ShelfStackRow.SwitchPortName, "RGB(255,153,0)")
                        End If
                    End If
                Next

                ' The table's x depends only on the box column, putting it at the box's left edge.
                Xttl = loopinfo_x_fmc(boxLocation.row, boxLocation.column, shfDraw.ShelfID)
                Yttl = loopinfo_y_fmc(boxLocation.row, boxLocation.column, shfDraw.ShelfID)


                ' A name still Nothing because no registered switch of that parity was found gives
                ' just ":Port" and the port name, since & treats Nothing as an empty string.
                make_loopinfo_table(FCSwitchNameA & ":Port" & shfDraw.ShelfStackRow.SwitchPortName, FCSwitchNameB & ":Port" & shfDraw.ShelfStackRow.SwitchPortName, Xttl, Yttl, Nothing, Nothing)


            Catch ex As Exception
            End Try

        End If

        ' draw a big square box to cover the entire shelves for a specific location
        ' before I draw shelfs or connection, just need to draw box once, that could be when location=(0,0) or when sequence=1
        If helper.isShelfFirstInStack(shfDraw.DiskShelfID) Then
            ' The stack's loop box is drawn once, while drawing its first shelf, at the box
            ' number and side assigned to the stack.
            make_loopbox_fmc(FMCstructure.BoxNumber, FMCstructure.Location)
        End If

    End Sub

#End Region

#Region "FMC Legend"

    ''' <summary>
    ''' Drops three legend entries at the same point, 1 inch right and 5 inches up, then overrides
    ''' four cells in row 4 of each with fixed inch values, so the formulas rather than the drop
    ''' point place them. The orange entry matches the RGB(255,153,0) shelf-to-switch lines and the
    ''' blue one the controller-to-switch lines.
    ''' </summary>
    Sub FMC_legend()
        Dim LegendShape As Visio.Shape

        LegendShape = currentPageObj.Drop(ess_Stencil.Masters.ItemU("OrangeFlexi Interconn"), Inches(0) + Inches(1), Inches(4.5) + Inches(0.5))
        LegendShape.Characters.Text = "Shelf to Switch"

        LegendShape.CellsSRC(1, 4, 0).FormulaU = "120in"
        LegendShape.CellsSRC(1, 4, 1).FormulaU = "8in"
        LegendShape.CellsSRC(1, 4, 2).FormulaU = "140in"
        LegendShape.CellsSRC(1, 4, 3).FormulaU = "8in"

        LegendShape.CellsSRC(9, 0, 1).FormulaU = "0 in"
        LegendShape.CellsSRC(9, 0, 0).FormulaU = "Width/2"
        LegendShape.CellsSRC(242, 0, 0).FormulaU = "1"


        ' The blue entry differs from the orange one only in its text and in 6in where the orange
        ' uses 8in.
        LegendShape = currentPageObj.Drop(ess_Stencil.Masters.ItemU("Blue.Flexi Interconn"), Inches(0) + Inches(1), Inches(4.5) + Inches(0.5))
        LegendShape.Characters.Text = "Controller to Switch"

        LegendShape.CellsSRC(1, 4, 0).FormulaU = "120in"
        LegendShape.CellsSRC(1, 4, 1).FormulaU = "6in"
        LegendShape.CellsSRC(1, 4, 2).FormulaU = "140in"
        LegendShape.CellsSRC(1, 4, 3).FormulaU = "6in"

        LegendShape.CellsSRC(9, 0, 1).FormulaU = "0 in"
        LegendShape.CellsSRC(9, 0, 0).FormulaU = "Width/2"
        LegendShape.CellsSRC(242, 0, 0).FormulaU = "1"


        ' The ISL entry uses 145in and 165in where the other two use 120in and 140in.
        LegendShape = currentPageObj.Drop(ess_Stencil.Masters.ItemU("Red.Flexi Interconn"), Inches(0) + Inches(1), Inches(4.5) + Inches(0.5))
        LegendShape.Characters.Text = "ISL"

        LegendShape.CellsSRC(1, 4, 0).FormulaU = "145in"
        LegendShape.CellsSRC(1, 4, 1).FormulaU = "8in"
        LegendShape.CellsSRC(1, 4, 2).FormulaU = "165in"
        LegendShape.CellsSRC(1, 4, 3).FormulaU = "8in"

        LegendShape.CellsSRC(9, 0, 0).FormulaU = "Width/2"
        LegendShape.CellsSRC(9, 0, 1).FormulaU = "0 in"
        LegendShape.CellsSRC(242, 0, 0).FormulaU = "1"

    End Sub

#End Region

    ''' <summary>
    ''' Puts the label 0.967 of the switch height up. Side A labels start 0.663 widths left of the
    ''' shape and others 1.07 widths right, so each label lies outside its switch.
    ''' </summary>
    Sub label_switch_rear(ByVal SwitchShape As Visio.Shape, ByVal SwitchName As String, ByVal Location As String)

        SwitchShape.CellsSRC(9, 0, 1).FormulaU = "Height*.967"
        If Location = "A" Then
            SwitchShape.CellsSRC(9, 0, 0).FormulaU = "Width*-.663"
        Else
            SwitchShape.CellsSRC(9, 0, 0).FormulaU = "Width*1.07"
        End If

        SwitchShape.CellsSRC(1, 17, 5).FormulaU = "FALSE"
        SwitchShape.CellsSRC(3, 0, 1).FormulaU = "0"
        SwitchShape.CellsSRC(4, 0, 6).FormulaU = "0"

        ' The text is the switch name, a line feed, then the shape's Prop.ProductDescription
        ' value.
        label_str(SwitchShape, SwitchName)
        label_str(SwitchShape, vbLf, True)
        label_prop(SwitchShape, "Prop.ProductDescription", True)

    End Sub

#End Region

    ''' <summary>
    ''' Maps a loop-box column to the shelf x: a base of 6, 27 units per column, 3 more from column
    ''' 4 on, plus 9.5. Column 1 gives 15.5; column 4 gives 6+81+3+9.5 = 99.5.
    ''' </summary>
    Public Overrides Function shelf_x(ByVal column As Long) As Double
        ' Group 1 = slot number 0, 3, 6 ,9
        ' Group 2 = slot number 12, 15, 18, 21
        Dim commandrow As Long = IIf(column >= 4, 3, 0)
        Dim x As Double
        x = 6 + ((column - 1) * 27) + commandrow + 9.5

        Return x
    End Function

    ''' <summary>
    ''' Rows below 4 place higher ShelfIDs lower in the box, rows 4 and up place them higher, 5.25
    ''' units per ShelfID. Row 1, ShelfID 2: 12.5+0+15.75-10.5 = 17.75; row 4, ShelfID 1:
    ''' 12.5+54+0.75+5.25 = 72.5.
    ''' </summary>
    Public Overrides Function shelf_y(ByVal row As Long, ByVal shelfid As Long) As Double
        Dim y, commandcol As Double
        If row >= 4 Then
            commandcol = 0.75
            y = 12.5 + ((row - 1) * 18) + commandcol + (shelfid * 3 * 1.75)
        Else
            commandcol = 15.75
            y = 12.5 + ((row - 1) * 18) + commandcol - (shelfid * 3 * 1.75)
        End If

        Return y

    End Function


#Region "FMC Loopinfo"

    ''' <summary>
    ''' Uses shelf_x's column spacing without the 9.5 shift, so the table starts at the box's left
    ''' edge. Column 2 gives 6+27 = 33.
    ''' </summary>
    Function loopinfo_x_fmc(ByVal row As Long, ByVal column As Long, ByVal shelfID As Long) As Double

        Dim commandrow As Long = IIf(column >= 4, 3, 0)
        Dim x As Double

        x = 6 + ((column - 1) * 27) + commandrow

        Return x

    End Function

    ''' <summary>
    ''' Keeps shelf_y's 5.25 step per ShelfID with other row offsets, 5.5 below row 4 and 11.75 from
    ''' row 4 on. Row 1, ShelfID 1: 12.5+5.5-5.25 = 12.75.
    ''' </summary>
    Function loopinfo_y_fmc(ByVal row As Long, ByVal col As Long, ByVal shelfid As Long) As Double
        Dim y, commandcol As Double
        If row >= 4 Then
            commandcol = 11.75
            y = 12.5 + ((row - 1) * 18) + commandcol + (shelfid * 3 * 1.75)
        Else
            commandcol = 5.5
            y = 12.5 + ((row - 1) * 18) + commandcol - (shelfid * 3 * 1.75)
        End If

        Return y

    End Function

#End Region

#Region "FMC loopbox"
    ''' <summary>
    ''' Draws an unfilled 26 by 17 rectangle around one loop box, on a 27 by 18 grid from (6, 12.5).
    ''' Columns 4 and up add 3 in x, rows 4 and up add 5 in y, so column 4, row 4 runs from (90,
    ''' 71.5) to (116, 88.5).
    ''' </summary>
    Sub make_loopbox_fmc(ByVal boxNumber As Long, ByVal Location As String)
        ' 4 corners of the box
        Dim X1 As Double = 6
        Dim Y1 As Double = 12.5
        Dim X2, Y2 As Double
        Dim FMCstructure As FMCLoopBoxCoords = FMCLoopboxLocation(boxNumber, Location)

        'Draw loop box
        Dim shpDrawArea As Visio.Shape

        ' convert the cell number to the rectangle blocks on the cabinet
        Dim x As Long = IIf(FMCstructure.column >= 4, 3, 0)
        Dim y As Long = IIf(FMCstructure.row >= 4, 5, 0)

        ' now draw the rectangle
        X1 = X1 + ((FMCstructure.column - 1) * 27) + x
        X2 = X1 + 26
        Y1 = Y1 + ((FMCstructure.row - 1) * 18) + y

        Y2 = Y1 + 17


        shpDrawArea = currentPageObj.DrawRectangle(X1, Y1, X2, Y2)
        shpDrawArea.FillStyle = "None"
        shpDrawArea.LineStyle = "Net Normal"
        ' These two line cells are set after the Net Normal style, so their values override the
        ' style's.
        shpDrawArea.CellsSRC(1, 2, 1).FormulaU = "19"
        shpDrawArea.CellsSRC(1, 2, 3).FormulaU = "0.0625ft"


    End Sub

#End Region


End Class
