Imports CalreRix
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Visio

''' <summary>
''' Draws the rear view for the general case by overriding the base page layout, controller drawing
''' and shelf drawing. Calls share state through the layout flags Is10Shelves and IsDS4243Shelve,
''' through loop_count, and through the Visio_Utils dictionaries ControllerShapes, PCICardShapes and
''' loopaddress, which later steps read back by name.
''' </summary>
Public Class Visio_RearView_General
    Inherits Visio_RearView

    Public Sub New(ByVal proj As SDSProject, ByVal cluster As FilerDataSet.StorageSystemRow)
        MyBase.New(proj, cluster)
    End Sub

    ''' <summary>
    ''' The order of steps matters. Flags and counters are reset, the page is started, then both
    ''' controllers are drawn, then the FCVI cable, then the shelves. Each later step looks up
    ''' shapes that the earlier steps registered in the Visio_Utils dictionaries.
    ''' </summary>
    Public Overrides Sub DoRearView()
        Is10Shelves = False
        IsDS4243Shelve = False 'hard set to false until we add logic to each model of shelf.
        IsDS2246Shelve = False
        ' LoopCount is the number of shelf stacks in this cluster, and it is passed to
        ' StartNewPage when the page is laid out.
        LoopCount = ((filerDS.ShelfStack.Select("ClusterID = " & ssrow.ClusterID)).Count)                                                                  'initialize loop variable
        ClusterName = ssrow.ClusterName                                                                 'initialize clustername

        ' A single stack with more than four DS4243 or DS2246 shelves switches the whole page to
        ' the taller layout. For example, a stack of five DS2246 shelves sets Is10Shelves, while
        ' four do not. Once the flag is True it stays True for the page.
        For Each shelfstackrow As FilerDataSet.ShelfStackRow In filerDS.ShelfStack.Select("ClusterID = " & ssrow.ClusterID)
            If filerDS.DiskShelf.Select("StackId = " & shelfstackrow.StackID & " And (ShelfModel like '*DS4243*' or ShelfModel like '*DS2246*')").Count > 4 Then
                Is10Shelves = True
            End If
        Next
        PageCount = 0
        StartNewPage(ClusterName, project.ProjectName, LoopCount, Is10Shelves)                                     'draw the new page

        ' loop_count numbers the stacks as DrawShelf first meets each one, so it must be zero
        ' before any shelf is drawn.
        loop_count = 0
        ' The primary must be drawn before the partner. In a shared chassis the partner fetches
        ' the chassis shape that the primary registered, and the dictionary indexer would throw if
        ' that shape were missing.
        visoutput_filers_rear(ssrow.PrimaryFilerID)                                                     'draw filer's rear, primary controller and puts in dictionary
        If ssrow.Clustered Then
            visoutput_filers_rear(ssrow.PartnerFilerID, True)                                           'draw partner filer controller and puts in dictionary
        End If
        ' The typed row throws if StrechMetroCluster is read while the column holds DBNull, so the
        ' null check has to come first.
        If Not ssrow.IsStrechMetroClusterNull Then 'The field is not null
            If ssrow.StrechMetroCluster Then
                ' This runs only after both controllers exist, because the cable endpoints are
                ' found among the card shapes registered while the controllers were drawn.
                DrawFCVICable(ssrow.PrimaryFilerID, ssrow.PartnerFilerID)
            End If
        End If


        ' Shelves come last because each cable is resolved against the controller and card shapes
        ' registered above.
        visoutput_shelves_rear(ssrow.PrimaryFilerID)

    End Sub

    'NOTE: this is one of the lines of code that must be adjusted if the actual page contents are adjusted.

    Public Overrides Function shelf_x(ByVal col As Long) As Double
        ' The x position is linear in the column. For example, column 2 gives start_x + 2 *
        ' colspace, and columns come from loop_count Mod max_columns in DrawShelf.
        shelf_x = start_x + col * colspace
    End Function
    'NOTE: this is one of the lines of code that must be adjusted if the actual page contents are adjusted.
    Public Overrides Function shelf_y(ByVal row As Long, ByVal shelfid As Long) As Double
        ' Row 1 stacks grow downward from shelfrow1_y and row 2 stacks grow upward from
        ' shelfrow2_y. The pitch is 5.25 per shelf, or 7.0 for DS4243 or the tall page. For
        ' example, shelfid 3 in row 1 with neither flag set gives shelfrow1_y - 15.75. Row 2
        ' chooses its pitch from IsDS4243Shelve alone.
        If row = 1 Then
            If Not IsDS4243Shelve And Not Is10Shelves Then
                shelf_y = shelfrow1_y - (shelfid * 5.25)
            Else
                shelf_y = shelfrow1_y - (shelfid * 7.0)
            End If

        Else
            If Not IsDS4243Shelve Then
                shelf_y = shelfrow2_y + (shelfid * 5.25)
            Else
                shelf_y = shelfrow2_y + (shelfid * 7.0)
            End If

        End If
    End Function


    ''' <summary>
    ''' Draws one controller and registers it in ControllerShapes under its host name. When Flag is
    ''' set, both controllers sit inside a shared chassis shape. In a stretch metro cluster each
    ''' controller gets a chassis of its own at its own head position instead.
    ''' </summary>
    Public Overrides Sub visoutput_filers_rear(ByVal ControllerID As Long,
                                              Optional ByVal partner As Boolean = False)

        Dim OuterBox As Visio.Shape = Nothing
        Dim thisFiler As FilerDataSet.FilerRow
        Dim thisController As Visio.Shape
        Dim dbh As DBHelper
        Dim IsMetroCluster As Boolean = False
        Dim Flag As Boolean = False

        dbh = New DBHelper(filerDS)
        thisFiler = filerDS.Filer.FindByFilerID(ControllerID)
        Flag = ASPEN_Util.isSingleEnclosure(thisFiler.StorageSystemRow, "", False)
        If Not thisFiler.StorageSystemRow.IsStrechMetroClusterNull AndAlso thisFiler.StorageSystemRow.StrechMetroCluster Then
            IsMetroCluster = True
        End If

        Dim head_x As Double
        If Not partner Then
            head_x = Visio_Utils.head1_x
        Else
            head_x = Visio_Utils.head2_x
        End If
        ' A shared chassis that is not metro is centred at head1_middle_x, so both calls use the
        ' same x. Metro keeps the head1/head2 split so the two chassis do not overlap.
        If Flag And Not IsMetroCluster Then
            head_x = Visio_Utils.head1_middle_x
        End If

        Dim head_y As Double = Visio_Utils.head_y
        If Flag Then
            Dim chassisName As String = dbh.GetClusterNameByFilerID(thisFiler.FilerID) & " Chassis"
            ' The chassis key comes from the cluster name, so both filers produce the same key. In
            ' the metro case the ContainsKey guard keeps only the first chassis. In the non-metro
            ' case the partner reuses the primary's chassis instead of drawing a new one.
            If Not partner Or IsMetroCluster Then
                OuterBox = make_chassis_rear(head_x, head_y, thisFiler.Model)
                If Not Visio_Utils.ControllerShapes.ContainsKey(chassisName) Then
                    Visio_Utils.ControllerShapes.Add(chassisName, OuterBox)
                End If
                If IsMetroCluster Then
                    label_head_rear(OuterBox, thisFiler.HostName, "Right")
                End If
            Else
                OuterBox = Visio_Utils.ControllerShapes(chassisName)
            End If
        End If

        If Not Flag Then
            thisController = make_head_rear(head_x, head_y, thisFiler)
        ElseIf IsMetroCluster Then
            ' Each metro controller has its own chassis, so the partner flag passed here is always
            ' False.
            thisController = make_head_rear_container(OuterBox, thisFiler.Model, False)
        Else
            thisController = make_head_rear_container(OuterBox, thisFiler.Model, partner)
        End If

        ' A standalone controller is labelled with its host name. A shared chassis gets the
        ' cluster name once, from the primary. Metro chassis already received the host name above.
        If Not Flag Then
            label_head_rear(thisController, thisFiler.HostName, "Right")
        ElseIf Not partner AndAlso Not IsMetroCluster Then
            label_head_rear(OuterBox, dbh.GetClusterNameByFilerID(thisFiler.FilerID), "Right")
        End If

        ' On a duplicate host name the sub returns before DrawPCICards runs. That controller then
        ' has no card shapes, so later cable lookups to its slots find nothing.
        If Not Visio_Utils.ControllerShapes.ContainsKey(thisFiler.HostName) Then
            Visio_Utils.ControllerShapes.Add(thisFiler.HostName, thisController)
        Else
            MsgBox("Duplicate Controller names in Dictionary")
            Exit Sub
        End If

        'draw the pci cards
        DrawPCICards(thisFiler, thisController)
    End Sub


    ''' <summary>
    ''' Draws one shelf at its stack's grid cell, along with its modules and label. The first shelf
    ''' in the stack gets orange in-cables, and the last shelf gets blue out-cables. The shelf with
    ''' sequence 1 also gets the loop box and the info table. In a fabric metro cluster only the
    ''' shelf and its label are drawn.
    ''' </summary>
    Public Overrides Sub DrawShelf(ByVal diskShelfID As Long, ByVal ShelfSequenve As Integer)
        Dim controller1 As Visio.Shape = Nothing
        Dim controller2 As Visio.Shape = Nothing
        Dim shelfA_shape As Visio.Shape = Nothing
        Dim shelfB_shape As Visio.Shape = Nothing

        Dim thisDiskShelf As FilerDataSet.DiskShelfRow = Nothing
        Dim ShelfConnectionPt As String

        thisDiskShelf = filerDS.DiskShelf.FindByDiskShelfID(diskShelfID)
        If thisDiskShelf Is Nothing Then Exit Sub

        Dim thisClusterRow As FilerDataSet.StorageSystemRow = thisDiskShelf.ShelfStackRow.StorageSystemRow

        Dim dbh As New DBHelper(filerDS)

        Dim EndA_controller = dbh.GetShelfModuleController(CInt(thisDiskShelf.StackID), "A")
        Dim EndB_controller = dbh.GetShelfModuleController(CInt(thisDiskShelf.StackID), "B")

        Dim EndA_port = dbh.GetShelfModulePort(CInt(thisDiskShelf.StackID), "A")
        Dim EndB_port = dbh.GetShelfModulePort(CInt(thisDiskShelf.StackID), "B")

        ' Every shelf of a stack yields the same "controller:port" key. That key places all of
        ' them in one grid cell and also titles the loop table.
        Dim strLoopA As String = EndA_controller + ":" + EndA_port
        Dim strLoopB As String = EndB_controller + ":" + EndB_port

        Dim OutA_controller = dbh.GetShelfModuleController(CInt(thisDiskShelf.StackID), "OutA")
        Dim OutB_controller = dbh.GetShelfModuleController(CInt(thisDiskShelf.StackID), "OutB")

        Dim OutA_port = dbh.GetShelfModulePort(CInt(thisDiskShelf.StackID), "OutA")
        Dim OutB_port = dbh.GetShelfModulePort(CInt(thisDiskShelf.StackID), "OutB")

        Dim NextA_shelf_loop As String
        Dim NextB_shelf_loop As String

        Dim EndA_Slot As Long = dbh.GetShelfModuleControllerSlot(CInt(thisDiskShelf.StackID), "A")
        Dim EndB_Slot As Long = dbh.GetShelfModuleControllerSlot(CInt(thisDiskShelf.StackID), "B")

        Dim NextA_Slot As Long = dbh.GetShelfModuleControllerSlot(CInt(thisDiskShelf.StackID), "OutA")
        Dim NextB_Slot As Long = dbh.GetShelfModuleControllerSlot(CInt(thisDiskShelf.StackID), "OutB")

        ' These strings are shown only in the loop table, and they stay Nothing when the stack has
        ' no out path on that side.
        If OutA_port IsNot Nothing Then
            NextA_shelf_loop = OutA_controller & ":" & OutA_port
        Else
            NextA_shelf_loop = Nothing
        End If
        If OutB_port IsNot Nothing Then
            NextB_shelf_loop = OutB_controller & ":" & OutB_port
        Else
            NextB_shelf_loop = Nothing
        End If

        ' A stack without an A-side controller or port is not drawn at all, not even the shelf
        ' itself.
        If EndA_controller Is Nothing Or EndA_port Is Nothing Then

            Exit Sub
        End If

        Dim thisCoordinate As Visio_Utils.ShelfCoordinates
        ' Only a new loop key takes the next cell. Cells fill row 1 first, then row 2. For
        ' example, with max_columns 4, loop_count 5 lands in column 1 of row 2. Any count of
        ' max_columns or more stays in row 2 and wraps the column.
        If Not Visio_Utils.loopaddress.TryGetValue(strLoopA, thisCoordinate) Then
            thisCoordinate.Column = loop_count Mod Visio_Utils.max_columns
            If loop_count >= Visio_Utils.max_columns Then
                thisCoordinate.Row = 2
            Else
                thisCoordinate.Row = 1
            End If
            Visio_Utils.loopaddress.Add(strLoopA, thisCoordinate)
            loop_count += 1
        End If

        controller1 = Nothing
        controller2 = Nothing
        ' TryGetValue leaves the shape as Nothing when that controller was never registered.
        Visio_Utils.ControllerShapes.TryGetValue(EndA_controller, controller1)
        If EndB_controller IsNot Nothing Then
            Visio_Utils.ControllerShapes.TryGetValue(EndB_controller, controller2)
        End If
        ' These flags are set per shelf, just before shelf_y and make_loopbox read them. As a
        ' result, spacing follows the current shelf's model, and the last shelf drawn leaves its
        ' value behind.
        If thisDiskShelf.ShelfModel.Contains("DS4243") Then
            IsDS4243Shelve = True
        Else
            IsDS4243Shelve = False
        End If
        If thisDiskShelf.ShelfModel.Contains("DS2246") Then
            IsDS2246Shelve = True
        Else
            IsDS2246Shelve = False
        End If

        Dim thisShelf As Visio.Shape = make_shelf_rear(thisDiskShelf.ShelfModel, thisDiskShelf.ShelfID, shelf_x(thisCoordinate.Column), shelf_y(thisCoordinate.Row, ShelfSequenve))
        shelfA_shape = Visio_Utils.add_shelf_module(thisShelf, thisDiskShelf.ShelfModel, "A")
        ' The B module is drawn only when the stack has a B-side controller on either the in path
        ' or the out path.
        If EndB_controller IsNot Nothing Or OutB_controller IsNot Nothing Then
            shelfB_shape = Visio_Utils.add_shelf_module(thisShelf, thisDiskShelf.ShelfModel, "B")
        End If

        label_shelf_rear(thisShelf, thisDiskShelf.DiskType, thisDiskShelf.Cabinet, thisDiskShelf.CabinetSlot, thisDiskShelf.ShelfID)

        ' Fabric metro stops here, so the shelf gets no cables, loop box or table.
        If Not thisClusterRow.IsFabricMetroClusterNull Then
            If thisClusterRow.FabricMetroCluster Then
                Exit Sub
            End If
        End If

        ShelfConnectionPt = String.Empty
        ' In-cables attach only to the first shelf in a stack. Slot 0 means an onboard controller
        ' port, which is used by its whole name. Otherwise the last character of the port name is
        ' used on the card shape keyed "controller:slot". For example, port "3a" in slot 3
        ' connects to "Connections.Port_a" on the card "host:3".
        If dbh.isShelfFirstInStack(thisDiskShelf.DiskShelfID) Then

            ShelfConnectionPt = getShelfModuleConnectionPointStr(thisDiskShelf.ShelfModel, ShelfModuleConnectionPoint.InPort)

            If EndA_Slot = 0 Then
                Visio_Utils.DrawFCLine2(shelfA_shape, ShelfConnectionPt, controller1, "Connections.Port_" & EndA_port, "RGB(255,153,0)", thisCoordinate.Row, thisCoordinate.Column, ShelfSequenve, "A")
            Else
                Dim portStr As String
                portStr = EndA_port.Substring(EndA_port.Length - 1, 1)
                Visio_Utils.PCICardShapes.TryGetValue(EndA_controller & ":" & EndA_Slot, controller1)
                Visio_Utils.DrawFCLine2(shelfA_shape, ShelfConnectionPt, controller1, "Connections.Port_" & portStr, "RGB(255,153,0)", thisCoordinate.Row, thisCoordinate.Column, ShelfSequenve, "A")
            End If

            ' The B in-cable is skipped when no shape was found for the B controller.
            If controller2 IsNot Nothing Then
                If EndB_Slot = 0 Then
                    Visio_Utils.DrawFCLine2(shelfB_shape, ShelfConnectionPt, controller2, "Connections.Port_" & EndB_port, "RGB(255,153,0)", thisCoordinate.Row, thisCoordinate.Column, ShelfSequenve, "B")
                Else
                    Dim portStr As String
                    portStr = EndB_port.Substring(EndB_port.Length - 1, 1)
                    Visio_Utils.PCICardShapes.TryGetValue(EndB_controller & ":" & EndB_Slot, controller2)
                    Visio_Utils.DrawFCLine2(shelfB_shape, ShelfConnectionPt, controller2, "Connections.Port_" & portStr, "RGB(255,153,0)", thisCoordinate.Row, thisCoordinate.Column, ShelfSequenve, "B")
                End If
            End If

        End If

        ' Out-cables go only from the last shelf back to the controllers. If an out controller
        ' name is Nothing, the shape variable keeps whatever the in-side step left in it. For a
        ' one-shelf stack, that can be a card shape.
        If (OutA_port IsNot Nothing Or OutB_port IsNot Nothing) _
        AndAlso dbh.isShelfLastInStack(thisDiskShelf.DiskShelfID) Then

            If OutA_controller IsNot Nothing Then
                Visio_Utils.ControllerShapes.TryGetValue(OutA_controller, controller1)
            End If

            If OutB_controller IsNot Nothing Then
                Visio_Utils.ControllerShapes.TryGetValue(OutB_controller, controller2)
            End If

            ShelfConnectionPt = getShelfModuleConnectionPointStr(thisDiskShelf.ShelfModel, ShelfModuleConnectionPoint.OutPort)

            If OutA_port IsNot Nothing Then
                Dim portStr As String
                ' For an out path, a slot greater than 0 sends the cable to the card shape and
                ' uses only the last character of the port name. Slot 0 uses the full port name on
                ' the controller itself.
                If NextA_Slot > 0 Then
                    portStr = OutA_port.Substring(OutA_port.Length - 1, 1)
                    Visio_Utils.PCICardShapes.TryGetValue(OutA_controller & ":" & NextA_Slot, controller1)
                Else
                    portStr = OutA_port
                End If
                Visio_Utils.DrawFCLine2(shelfA_shape, ShelfConnectionPt, controller1, "Connections.Port_" & portStr, "RGB(108,108,255)", thisCoordinate.Row, thisCoordinate.Column, ShelfSequenve, "A")
            End If

            If OutB_port IsNot Nothing Then
                ' The B out-cable is drawn only when a shape was found for the B controller.
                If controller2 IsNot Nothing Then
                    Dim portStr As String
                    If NextB_Slot > 0 Then
                        portStr = OutB_port.Substring(OutB_port.Length - 1, 1)
                        Visio_Utils.PCICardShapes.TryGetValue(OutB_controller & ":" & NextB_Slot, controller2)
                    Else
                        portStr = OutB_port
                    End If

                    Visio_Utils.DrawFCLine2(shelfB_shape, ShelfConnectionPt, controller2, "Connections.Port_" & portStr, "RGB(108,108,255)", thisCoordinate.Row, thisCoordinate.Column, ShelfSequenve, "B")
                End If
            End If

        End If

        ' The box and table are drawn once per stack, on the shelf with sequence 1. They are
        ' positioned from that shelf's y, and the table sits 9.5 to the left of the column's x.
        If ShelfSequenve = 1 Then
            make_loopbox(shelf_x(thisCoordinate.Column), shelf_y(thisCoordinate.Row, ShelfSequenve), thisCoordinate.Row)
            make_loopinfo_table(strLoopA, strLoopB, shelf_x(thisCoordinate.Column) - 9.5, looptable_y(thisCoordinate.Row, thisCoordinate.Column), NextA_shelf_loop, NextB_shelf_loop)
        End If

    End Sub
#Region "Fabric Metro Cluster"

    ''' <summary>
    ''' Finds the first FCVI card listed for each filer and looks up its shape by "host:slot". It
    ''' then draws two cables, port a to port a and port b to port b. A filer with no FCVI card
    ''' leaves its slot at 0, and the cable pair is drawn only if both shapes are found.
    ''' </summary>
    Private Sub DrawFCVICable(ByVal PrimaryId As Integer, ByVal PartnerId As Integer)

        Dim PrimaryFCVI As Visio.Shape = Nothing
        Dim PartnerFCVI As Visio.Shape = Nothing
        Dim dbh As New DBHelper(filerDS)
        Dim PrimaryController As String = dbh.GetHostnamebyFilerID(PrimaryId.ToString)
        Dim PartnerController As String = dbh.GetHostnamebyFilerID(PartnerId.ToString)

        Dim thisCard As FilerDataSet.PCICardsRow
        Dim PrimarySlot As Integer
        Dim PartnerSlot As Integer

        If filerDS.PCICards.Select("FilerId = " + PrimaryId.ToString + " And CardDescription = 'FCVI'").Count > 0 Then
            thisCard = filerDS.PCICards.Select("FilerId = " + PrimaryId.ToString + " And CardDescription = 'FCVI'")(0)
            PrimarySlot = thisCard.Slot
        End If

        If filerDS.PCICards.Select("FilerId = " + PartnerId.ToString + " And CardDescription = 'FCVI'").Count > 0 Then
            thisCard = filerDS.PCICards.Select("FilerId = " + PartnerId.ToString + " And CardDescription = 'FCVI'")(0)
            PartnerSlot = thisCard.Slot
        End If

        Visio_Utils.PCICardShapes.TryGetValue(PrimaryController & ":" & PrimarySlot, PrimaryFCVI)
        If PartnerController IsNot Nothing Then
           Visio_Utils.PCICardShapes.TryGetValue(PartnerController & ":" & PartnerSlot, PartnerFCVI)
        End If

        If PrimaryFCVI IsNot Nothing AndAlso PartnerFCVI IsNot Nothing Then
            DrawFCLine2(PrimaryFCVI, "Connections.Port_a", PartnerFCVI, "Connections.Port_a", "5", 1, 1, 1, "A")
            DrawFCLine2(PrimaryFCVI, "Connections.Port_b", PartnerFCVI, "Connections.Port_b", "5", 1, 2, 1, "A")

        End If

    End Sub
#End Region


    ''' <summary>
    ''' The rectangle spans from 9.5 left to 16.3 right of the first shelf's x. In row 1 it hangs
    ''' down from a margin of one pitch plus 0.5 above that shelf, reaching 72.25 below on the tall
    ''' page, otherwise 35.5, or 33.75 for DS4243. In row 2 it rises 40.5. For example, x=20 and
    ''' y=100 in normal row 1 gives (10.5, 105.75) to (36.3, 64.5).
    ''' </summary>
    Public Sub make_loopbox(ByVal x As Double, ByVal y As Double, ByVal row As Long)
        Dim thisRect As Visio.Shape

        If row = 1 Then
            If Is10Shelves Then
                thisRect = VisioEngine.currentPageObj.DrawRectangle(x - 9.5, y + 7.0 + 0.5, x + 16.3, y - 72.25)
            Else
                If Not IsDS4243Shelve Then
                    thisRect = VisioEngine.currentPageObj.DrawRectangle(x - 9.5, y + 5.25 + 0.5, x + 16.3, y - 35.5) '35.5
                Else
                    thisRect = VisioEngine.currentPageObj.DrawRectangle(x - 9.5, y + 7.0 + 0.5, x + 16.3, y - 33.75)
                End If

            End If

        Else
            thisRect = VisioEngine.currentPageObj.DrawRectangle(x - 9.5, y - 0.5, x + 16.3, y + 40.5)

        End If


        ' The rectangle is drawn after the shelves, so it must have no fill or it would hide them.
        thisRect.FillStyle = "None"
        thisRect.LineStyle = "Net Normal"
        thisRect.CellsSRC(VisSectionIndices.visSectionObject, VisRowIndices.visRowLine, VisCellIndices.visLineColor).FormulaU = "19"
        thisRect.CellsSRC(VisSectionIndices.visSectionObject, VisRowIndices.visRowLine, VisCellIndices.visLineRounding).FormulaU = "0.0625ft"

    End Sub

End Class
