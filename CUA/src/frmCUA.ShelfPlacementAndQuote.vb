Partial Public Class frmCUA
    Inherits com.galdalor.pelnevan.synergy.pluginAPI.SynergyForm


#Region "Financial Calculator"
#Region "Global Variables - financial calculatons"

#End Region
#Region "Add Storage to Existing Loops"
    ''' <summary>
    ''' Places newShelfCount shelves one at a time and then redraws the quote. For each shelf it
    ''' tries, in order, a partly filled loop of the same drive type (only when existingLoop is
    ''' True), then a pair of free ports, then a free expansion slot. Once a place is found, later
    ''' shelves go to the same loop pair without searching again until that loop holds 6 shelves.
    ''' Loop and port numbers are zero-based positions, so every lookup in the collections adds 1.
    ''' </summary>
    Private Sub addShelves(ByVal newShelfCount As Integer, ByVal newShelfType As String, ByVal driveCapacity As Integer, ByVal existingLoop As Boolean, ByVal distance As String)
        Dim onBLoop As New diskLoop
        Dim shelfAdded As Boolean = False
        Dim existingALoopNum As Integer = -1
        Dim existingALoopPort As Integer = -1
        Dim existingBLoopNum As Integer = -1
        Dim newCabling As Boolean = False
        Dim existingBLoopPort As Integer = -1
        Dim shelfCount As Integer = 0
        ' Working copy of the free-port count. getAPort and getBPort lower it as they claim ports,
        ' so the port gate below tightens as shelves are placed.
        portsUnused = unusedPorts
        ' shelfCount is also the position of the shelf within this request; incrementParts uses
        ' the value 1 to pick the cable type for the first shelf.
        For shelfCount = 1 To newShelfCount
            'See if a spare ALoop can be reused
            If shelfAdded = False And existingLoop = True Then

                ' getALoop returns the first loop with fewer than 6 shelves and the same drive
                ' type. Its partner is the loop whose B port points back at its A port, and both
                ' must be found before the shelf can go there.
                existingALoopNum = getALoop(newShelfType, existingLoop)
                If existingALoopNum <> -1 Then
                    existingALoopPort = testLoops(existingALoopNum + 1).AportNumber
                    existingBLoopNum = getBLoop(existingALoopNum)
                    If existingBLoopNum <> -1 Then
                        existingBLoopPort = testLoops(existingBLoopNum + 1).APortNumber
                        shelfAdded = True
                    End If
                End If
            End If
            'Try to use a spare APort first
            If portsUnused > 2 And shelfAdded = False Or existingLoop = False And shelfAdded = False Then
                ' And binds tighter than Or, so this branch runs when nothing is placed yet and
                ' either more than two free ports remain or the caller asked not to reuse loops.
                ' getAPort already appends a new empty loop on the claimed port, so Count - 1 is
                ' that loop's number; the same holds for getBPort and existingBLoopNum.
                existingALoopPort = getAPort(newShelfType)
                If existingALoopPort <> -1 Then
                    existingALoopNum = testLoops.Count - 1
                    existingBLoopPort = getBPort(existingALoopPort, newShelfType)
                    ' When getBPort returns -1, the A port stays marked "<UP>" with its empty loop
                    ' left in testLoops, and the slot branch below is tried next.
                    If existingBLoopPort <> -1 Then
                        existingBLoopNum = testLoops.Count - 1
                        ' Cross-links the two new loops so each loop's B port is the other's A
                        ' port, which is the pairing getBLoop looks for when this pair is reused.
                        ' Example: A port 2 and B port 5 give the first loop B=5 and the second
                        ' B=2.
                        testLoops(existingALoopNum + 1).BportNumber = testLoops(existingBLoopNum + 1).AportNumber
                        testLoops(existingBLoopNum + 1).BportNumber = testLoops(existingALoopNum + 1).AportNumber
                        newCabling = True
                        shelfAdded = True
                    End If
                End If
            End If
            'Get free slot in the pci bus & create new AB loop
            If unusedSlots > 0 And shelfAdded = False Then
                'Create new HBA
                Dim portA As New port
                Dim portB As New port
                Dim portC As New port
                Dim portD As New port
                Dim loopAB1 As New diskLoop
                Dim loopAB2 As New diskLoop
                ' Each free slot used is counted as one quad-port adapter in the quote.
                quadPortHBA += 1
                'assign ports
                portA.portNumber = testPorts.Count
                ' Port numbers are taken from the collection size before each Add, so the four
                ' ports get consecutive zero-based numbers, and their keys are the same numbers as
                ' text. For example, with 6 existing ports they become 6, 7, 8 and 9.
                testPorts.Add(portA, testPorts.Count.ToString)
                portB.portNumber = testPorts.Count
                testPorts.Add(portB, testPorts.Count.ToString)
                portC.portNumber = testPorts.Count
                testPorts.Add(portC, testPorts.Count.ToString)
                portD.portNumber = testPorts.Count
                testPorts.Add(portD, testPorts.Count.ToString)
                'assign Loop
                loopAB1.loopNumber = testLoops.Count
                loopAB1.loopShelfCount = 0
                loopAB1.driveType = newShelfType
                loopAB1.AportNumber = portA.portNumber
                loopAB1.BportNumber = portB.portNumber
                ' The first two of the four ports become the A ports of the new loop pair; each
                ' loop is keyed like the ports, by its zero-based number.
                testLoops.Add(loopAB1, testLoops.Count.ToString)
                'Set loop letter variables to indicate a valid loop can be used
                existingALoopNum = testLoops.Count - 1
                loopAB2.loopNumber = testLoops.Count
                loopAB2.loopShelfCount = 0
                loopAB2.driveType = newShelfType
                loopAB2.AportNumber = portB.portNumber
                loopAB2.BportNumber = portA.portNumber
                testLoops.Add(loopAB2, testLoops.Count.ToString)
                existingBLoopNum = testLoops.Count - 1
                existingALoopPort = portA.portNumber
                existingBLoopPort = portB.portNumber
                newCabling = True
                shelfAdded = True
            End If
            ' shelfAdded stays True after a placement, so the next shelf skips every search and
            ' goes to the same loop pair.
            If shelfAdded = True Then
                addShelf(existingALoopNum, existingBLoopNum, existingALoopPort, existingBLoopPort, shelfCount, driveCapacity, distance)
                ' Six shelves is the loop limit that getALoop also uses. Reaching it clears the
                ' flags so the next shelf searches again. Example: 8 shelves on a fresh pair put
                ' shelves 1 to 6 there and send shelf 7 back through the search.
                If testLoops(existingALoopNum + 1).loopShelfCount = 6 Then
                    shelfAdded = False
                    newCabling = False
                End If
            Else
                ' Shown once for each shelf that cannot be placed, so a large request with no room
                ' raises several messages.
                MsgBox("Cannot identify a suitable loop, port or expansion slot to add storage to.")
            End If

        Next
        ' Rebuilds the whole grid from the counters, including counts from earlier calls that
        ' zeroCounters has not cleared.
        displayQuoteGrid()
    End Sub

    ''' <summary>
    ''' Scans loops in collection order and returns the loopNumber of the first one with fewer than
    ''' 6 shelves and the requested drive type, or -1 if none matches. existingloop is only read, so
    ''' passing False always gives -1.
    ''' </summary>
    Private Function getALoop(ByVal newShelfType As String, ByRef existingloop As Boolean)
        Dim availableLoopNumber As Integer = -1
        Dim candidateLoop As New diskLoop

        For Each candidateLoop In testLoops
            If candidateLoop.loopShelfCount < 6 And candidateLoop.driveType = newShelfType And existingloop = True Then
                availableLoopNumber = candidateLoop.loopNumber
                Exit For
            End If
        Next
        Return availableLoopNumber
    End Function
    ''' <summary>
    ''' Returns the number of the first loop whose B port equals the A port of loop targetALoop, or
    ''' -1. With the cross-linking done in addShelves, this is the partner loop of a pair.
    ''' targetALoop must be a valid loop number, or the collection lookup fails.
    ''' </summary>
    Public Function getBLoop(ByVal targetALoop As Integer)
        Dim availableLoopNumber As Integer = -1
        Dim existingLoop As New diskLoop

        For Each existingLoop In testLoops
            If existingLoop.BportNumber = testLoops(targetALoop + 1).AportNumber Then
                availableLoopNumber = existingLoop.loopNumber
                Exit For
            End If
        Next
        Return availableLoopNumber
    End Function

    ''' <summary>
    ''' Claims the first port that has no shelves and is not already "&lt;UP&gt;". It marks the port
    ''' "&lt;UP&gt;", lowers portsUnused and appends a new empty loop of the given drive type with
    ''' that port as its A port. Returns the port number, or -1 with nothing changed.
    ''' </summary>
    Private Function getAPort(ByVal newShelfType As String)
        Dim availablePort As New port
        Dim availablePortNumber As Integer = -1
        For Each availablePort In testPorts
            If availablePort.portShelfCount = 0 And availablePort.portStatus <> "<UP>" Then
                portsUnused -= 1
                availablePortNumber = availablePort.portNumber
                Dim port1Loop As New diskLoop
                availablePort.portStatus = "<UP>"
                port1Loop.loopNumber = testLoops.Count
                port1Loop.loopShelfCount = 0
                port1Loop.driveType = newShelfType
                port1Loop.AportNumber = availablePort.portNumber

                testLoops.Add(port1Loop, testLoops.Count.ToString)
                Exit For
            End If
        Next
        Return availablePortNumber
    End Function
    ''' <summary>
    ''' Makes the same claim as getAPort for the partner port, skipping targetAPort. Because
    ''' getAPort has already marked that port "&lt;UP&gt;", the two calls never return the same
    ''' port.
    ''' </summary>
    Private Function getBPort(ByVal targetAPort As Integer, ByVal newShelfType As String)
        Dim availablePort As New port
        Dim availablePortNumber As Integer = -1
        For Each availablePort In testPorts
            If availablePort.portShelfCount = 0 And availablePort.portStatus <> "<UP>" And availablePort.portNumber <> targetAPort Then
                portsUnused -= 1
                availablePortNumber = availablePort.portNumber
                Dim port1Loop As New diskLoop
                availablePort.portStatus = "<UP>"
                port1Loop.loopNumber = testLoops.Count
                port1Loop.loopShelfCount = 0
                port1Loop.driveType = newShelfType
                port1Loop.AportNumber = availablePort.portNumber

                testLoops.Add(port1Loop, testLoops.Count.ToString)
                Exit For
            End If
        Next
        Return availablePortNumber
    End Function

    ''' <summary>
    ''' Records one shelf on the pair. Its address is the loop's shelf count plus 1, so the first
    ''' shelf on a loop is address 1 and the sixth is 6. shelfNumber is 1-based and is also the
    ''' shelf's key.
    ''' </summary>
    Public Sub addShelf(ByVal targetALoop As Integer, ByVal targetBLoop As Integer, ByVal targetAPort As Integer, ByVal targetBPort As Integer, ByVal shelfcount As Integer, ByVal driveCapacity As Integer, ByVal distance As String)
        Dim newShelf As New shelf
        newShelf.loopNumber = testLoops(targetALoop + 1).loopNumber
        newShelf.shelfAddress = testLoops(targetALoop + 1).loopShelfCount + 1
        newShelf.shelfNumber = testShelves.Count + 1
        testShelves.Add(newShelf, newShelf.shelfNumber.ToString)
        ' Must run before the counts below are raised, because incrementParts treats a loop count
        ' of 0 as the first shelf on that loop and prices optical cabling for it.
        incrementParts(driveCapacity, targetALoop, distance, shelfcount)
        ' Both loops and both ports of the pair are counted, so each side shows the same shelf
        ' load. Ports with a non-zero count are no longer offered by getAPort or getBPort.
        testLoops(targetALoop + 1).loopShelfCount = testLoops(targetALoop + 1).loopShelfCount + 1
        testLoops(targetBLoop + 1).loopShelfCount = testLoops(targetBLoop + 1).loopShelfCount + 1
        testPorts(targetAPort + 1).portShelfCount = testPorts(targetAPort + 1).portShelfCount + 1
        testPorts(targetBPort + 1).portShelfCount = testPorts(targetBPort + 1).portShelfCount + 1
    End Sub

    ''' <summary>
    ''' Adds the parts for one shelf. driveCapacity picks the shelf line; any value other than the
    ''' six listed adds no shelf but still adds cables and cords.
    ''' </summary>
    Private Sub incrementParts(ByVal driveCapacity As Integer, ByVal targetALoop As Integer, ByVal distance As String, ByRef shelfcount As Integer)
        Select Case driveCapacity
            Case 144
                FC144Shelf += 1
            Case 300
                FC300Shelf += 1
            Case 450
                FC450Shelf += 1
            Case 500
                SATA500Shelf += 1
            Case 750
                SATA750Shelf += 1
            Case 1000
                SATA1000Shelf += 1
        End Select
        ' The first shelf on a loop gets two optical transceivers and one LC-LC cable, doubled
        ' when mpYes is checked.
        If testLoops(targetALoop + 1).loopShelfCount = 0 Then
            SFPOptical += 2
            LCLCcable += 1
            If mpYes.Checked = True Then
                SFPOptical += 2
                LCLCcable += 1
            End If
        ElseIf shelfcount = 1 And distance = "3m" Then
            SFPtoSFP3M += 2
        Else
            SFPtoSFP += 2
        End If
        ' One rack kit is counted per shelf while thirdPartyCabinet is checked.
        If thirdPartyCabinet.Checked = True Then
            Rackmountkit += 1
        End If
        ' Each shelf gets two power cords. When the cabinet box is checked they are always IEC
        ' cords; otherwise thirdPartyPower picks the cord, and text that matches none of the cases
        ' adds no cords.
        If GaldaLorCabinet.Checked = True Then
            IECPowerCord += 2
        Else
            Select Case thirdPartyPower.Text
                Case "IEC Power Cord"
                    IECPowerCord += 2
                Case "UK Power Cord"
                    UKPowerCord += 2
                Case "European Power Cord"
                    EuropeanPowerCord += 2
                Case "Japanese Power Cord"
                    JapanesePowerCord += 2
                Case "American Power Cord"
                    USPowerCord += 2
                Case "Australian Power Cord"
                    AustraliaPowerCord += 2
            End Select
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Clears the grid and adds one row of quantity, part number and description for each non-zero
    ''' counter, in a fixed order. quotePart has room for four entries, but only three are used.
    ''' </summary>
    Private Sub displayQuoteGrid()
        Dim quotePart(3) As String
        quoteGrid.Rows.Clear()
        If FC144Shelf > 0 Then
            quotePart(0) = FC144Shelf.ToString
            quotePart(1) = "X74015B-ESH4-QS-R5"
            quotePart(2) = "DS14Mk4 shelf with 14 x 144GB 15k FC drives"
            quoteGrid.Rows.Add(quotePart(0), quotePart(1), quotePart(2))
        End If
        If FC300Shelf > 0 Then
            quotePart(0) = FC300Shelf.ToString
            quotePart(1) = "974015A-ESH4-QS-R5"
            quotePart(2) = "DS14Mk4 shelf with 14 x 300GB 15k FC drives"
            quoteGrid.Rows.Add(quotePart(0), quotePart(1), quotePart(2))
        End If
        If FC450Shelf > 0 Then
            quotePart(0) = FC450Shelf.ToString
            quotePart(1) = "X54015A-ESH4-QS-R5"
            quotePart(2) = "DS14Mk4 shelf with 14 x 450GB 15k FC drives"
            quoteGrid.Rows.Add(quotePart(0), quotePart(1), quotePart(2))
        End If
        If SATA500Shelf > 0 Then
            quotePart(0) = SATA500Shelf.ToString
            quotePart(1) = "DSX-7.0TB-QS-R5"
            quotePart(2) = "DS14Mk2 shelf with 14 x 500GB 7.2k SATA drives"
            quoteGrid.Rows.Add(quotePart(0), quotePart(1), quotePart(2))

        End If
        If SATA750Shelf > 0 Then
            quotePart(0) = SATA750Shelf.ToString
            quotePart(1) = "DSX-10.5TB-QS-R5"
            quotePart(2) = "DS14Mk2 shelf with 14 x 750GB 7.2k SATA drives"
            quoteGrid.Rows.Add(quotePart(0), quotePart(1), quotePart(2))

        End If
        If SATA1000Shelf > 0 Then
            quotePart(0) = SATA1000Shelf.ToString
            quotePart(1) = "DSX-14.0TB-QS-R5"
            quotePart(2) = "DS14Mk2 shelf with 14 x 1000GB 7.2k SATA drives"
            quoteGrid.Rows.Add(quotePart(0), quotePart(1), quotePart(2))

        End If
        If SFPtoSFP > 0 Then
            quotePart(0) = SFPtoSFP.ToString
            quotePart(1) = "X6530-R6"
            quotePart(2) = "0.5m SFP to SFP shelf cable"
            quoteGrid.Rows.Add(quotePart(0), quotePart(1), quotePart(2))

        End If
        If SFPtoSFP3M > 0 Then
            quotePart(0) = SFPtoSFP3M.ToString
            quotePart(1) = "X6556-R6"
            quotePart(2) = "3m SFP to SFP shelf cable"
            quoteGrid.Rows.Add(quotePart(0), quotePart(1), quotePart(2))

        End If
        If SFPOptical > 0 Then
            quotePart(0) = SFPOptical.ToString
            quotePart(1) = "X6539-R6"
            quotePart(2) = "4GB optical transceiver"
            quoteGrid.Rows.Add(quotePart(0), quotePart(1), quotePart(2))

        End If
        If LCLCcable > 0 Then
            quotePart(0) = LCLCcable.ToString
            quotePart(1) = "X6524-R6"
            quotePart(2) = "2m LC-LC cable - bonded pair"
            quoteGrid.Rows.Add(quotePart(0), quotePart(1), quotePart(2))

        End If
        If IECPowerCord > 0 Then
            quotePart(0) = IECPowerCord.ToString
            quotePart(1) = "X800-42U-R6"
            quotePart(2) = "IEC cabinet power cord"
            quoteGrid.Rows.Add(quotePart(0), quotePart(1), quotePart(2))

        End If
        If EuropeanPowerCord > 0 Then
            quotePart(0) = EuropeanPowerCord.ToString
            quotePart(1) = "X800B"
            quotePart(2) = "European power cord"
            quoteGrid.Rows.Add(quotePart(0), quotePart(1), quotePart(2))

        End If
        If UKPowerCord > 0 Then
            quotePart(0) = UKPowerCord.ToString
            quotePart(1) = "X800C"
            quotePart(2) = "UK & Ireland power cord"
            quoteGrid.Rows.Add(quotePart(0), quotePart(1), quotePart(2))

        End If
        If JapanesePowerCord > 0 Then
            quotePart(0) = JapanesePowerCord.ToString
            quotePart(1) = "X800D"
            quotePart(2) = "Japanese power cord"
            quoteGrid.Rows.Add(quotePart(0), quotePart(1), quotePart(2))

        End If
        If USPowerCord > 0 Then
            quotePart(0) = USPowerCord.ToString
            quotePart(1) = "X800E"
            quotePart(2) = "US power cord"
            quoteGrid.Rows.Add(quotePart(0), quotePart(1), quotePart(2))

        End If
        If AustraliaPowerCord > 0 Then
            quotePart(0) = AustraliaPowerCord.ToString
            quotePart(1) = "X800F"
            quotePart(2) = "Australian power cord"
            quoteGrid.Rows.Add(quotePart(0), quotePart(1), quotePart(2))

        End If
        If Rackmountkit > 0 Then
            quotePart(0) = Rackmountkit.ToString
            quotePart(1) = "X5515A-R6"
            quotePart(2) = "Rackmount kit"
            quoteGrid.Rows.Add(quotePart(0), quotePart(1), quotePart(2))
        End If
        ' The adapter part numbers come from dualPortHBApn and quadPortHBApn rather than fixed
        ' text.
        If dualPortHBA > 0 Then
            quotePart(0) = dualPortHBA.ToString
            quotePart(1) = dualPortHBApn
            quotePart(2) = "Dual Port HBA"
            quoteGrid.Rows.Add(quotePart(0), quotePart(1), quotePart(2))
        End If
        If quadPortHBA > 0 Then
            quotePart(0) = quadPortHBA.ToString
            quotePart(1) = quadPortHBApn
            quotePart(2) = "Quad Port HBA"
            quoteGrid.Rows.Add(quotePart(0), quotePart(1), quotePart(2))

        End If

    End Sub

    ''' <summary>
    ''' Resets every counter used by the quote. This is needed before a new calculation, because the
    ''' counting code only adds.
    ''' </summary>
    Private Sub zeroCounters()
        FC144Shelf = 0
        FC300Shelf = 0
        FC450Shelf = 0
        SATA500Shelf = 0
        SATA750Shelf = 0
        SATA1000Shelf = 0
        SFPtoSFP = 0
        SFPtoSFP3M = 0
        SFPOptical = 0
        LCLCcable = 0
        IECPowerCord = 0
        UKPowerCord = 0
        EuropeanPowerCord = 0
        JapanesePowerCord = 0
        USPowerCord = 0
        AustraliaPowerCord = 0
        Rackmountkit = 0
        dualPortHBA = 0
        quadPortHBA = 0
    End Sub
    ''' <summary>
    ''' A cabinet change makes the shown quote stale, so it is cleared. The cord choice returns to
    ''' "IEC Power Cord", and the cord selector is hidden while the box is checked, because
    ''' incrementParts then counts only IEC cords.
    ''' </summary>
    Private Sub GaldaLorCabinet_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GaldaLorCabinet.CheckedChanged
        quoteGrid.Rows.Clear()
        thirdPartyPower.Text = "IEC Power Cord"
        If GaldaLorCabinet.Checked = True Then
            powerCordGroup.Visible = False
        Else
            powerCordGroup.Visible = True
        End If
    End Sub

    Private Sub cabinetPowerCord_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        quoteGrid.Rows.Clear()

    End Sub

    Private Sub UKPowerCord_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        quoteGrid.Rows.Clear()

    End Sub

    ''' <summary>
    ''' Starts whatever the clicked link's LinkData names through the shell; any failure to start it
    ''' shows the message instead of raising an exception.
    ''' </summary>
    Private Sub EmailFeedback_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles EmailFeedback.LinkClicked
        Dim startInfo As System.Diagnostics.ProcessStartInfo = New System.Diagnostics.ProcessStartInfo(e.Link.LinkData.ToString)
        Try
            System.Diagnostics.Process.Start(startInfo)
        Catch ex As Exception
            MsgBox("Cannot locate Outlook templates")
        End Try
    End Sub


    ''' <summary>
    ''' mpYes and mpNo keep each other opposite. Setting the other box raises its handler once,
    ''' which assigns a value the first box already has, so no further event fires and the pair
    ''' settles.
    ''' </summary>
    Private Sub mpYes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mpYes.CheckedChanged
        If mpYes.Checked = True Then
            mpNo.Checked = False
        Else
            mpNo.Checked = True
        End If
    End Sub

    Private Sub mpNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mpNo.CheckedChanged
        If mpNo.Checked = True Then
            mpYes.Checked = False
        Else
            mpYes.Checked = True
        End If
    End Sub

    Private Sub loopCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles loopCombo.SelectedIndexChanged

    End Sub


    Private Sub DisttoNextShelfComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisttoNextShelfComboBox1.SelectedIndexChanged

    End Sub

    Private Sub tb_maxDriveCount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_maxDriveCount.TextChanged

    End Sub

    ''' <summary>
    ''' List-only style stops typed text, so the Select Case on thirdPartyPower.Text in
    ''' incrementParts sees only list entries.
    ''' </summary>
    Private Sub makeNonEditableDropDown()
        driveTypeCombo.DropDownStyle = ComboBoxStyle.DropDownList
        capacityCombo.DropDownStyle = ComboBoxStyle.DropDownList
        loopCombo.DropDownStyle = ComboBoxStyle.DropDownList
        DisttoNextShelfComboBox1.DropDownStyle = ComboBoxStyle.DropDownList
        thirdPartyPower.DropDownStyle = ComboBoxStyle.DropDownList
    End Sub
#End Region


    ''' <summary>
    ''' Any non-numeric entry in a data cell is replaced by the current itemQuantity value.
    ''' </summary>
    Private Sub upgradeGrid_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles upgradeGrid.CellValueChanged

        ' Row index -1 is the header row, which has no cell to correct. Only the editable (quantity)
        ' cells are checked: Mono raises this event too when the Add button fills a new row.
        If e.RowIndex > -1 AndAlso Not upgradeGrid.Columns(e.ColumnIndex).ReadOnly Then
            Dim value As Object = upgradeGrid.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            If IsNumeric(value) Then
            Else
                ' Assigning the cell raises this event again; the repeat ends once the new value
                ' passes IsNumeric.
                upgradeGrid.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = itemQuantity.Value
            End If
        End If

    End Sub

End Class
