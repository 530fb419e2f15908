Imports com.galdalor.pelnevan.synergy.pluginAPI
Imports System.IO
Imports AsupFetch
Imports AsupWrangler
Imports SynergyDatabaseInterface
Imports WeifenLuo.WinFormsUI.Docking


Partial Public Class frmCUA
        Inherits SynergyForm

        ''' <summary>
        ''' Builds the configuration tree in the order slot, adapter, port, loop, shelf, drive by
        ''' nesting one loop over each flat collection and matching each child to its parent by a
        ''' shared number or address. Each counter holds the index of the node just added under the
        ''' current parent, so the long Nodes(...) chains can reach it. A counter only grows when a
        ''' child node is really added, and it is reset whenever its parent loop moves on.
        ''' </summary>
        Private Sub populateTreeView(ByVal configTree As TreeView, ByRef systemConfiguration As GaldaLorSystem, ByRef slots As Collection, ByRef adapters As Collection, ByRef ports As Collection, ByRef loops As Collection, ByRef shelves As Collection, ByRef disks As Collection)
            Dim slot As CUA.slot
            Dim adapter As CUA.adapter
            Dim port As CUA.port
            Dim loop1 As CUA.diskLoop
            Dim shelf As CUA.shelf
            Dim disk As CUA.drive
            Dim slotcounter As Integer = 0
            Dim adaptercounter As Integer = 0
            Dim portcounter As Integer = 0
            Dim loopcounter As Integer = 0
            Dim shelfcounter As Integer = 0
            Dim diskcounter As Integer = 0
            ' Clearing first lets the method be called again on a new import without leaving nodes
            ' from the previous system.
            configTree.Nodes.Clear()
            ' BeginUpdate stops the tree from repainting on every Add until EndUpdate at the end,
            ' which matters because a full shelf set can add hundreds of nodes.
            configTree.BeginUpdate()
            configTree.ShowPlusMinus = False
            configTree.ImageList = SynergyImages.myPortfolioImages
            ' The root node uses the same string as its key and its text, for example "platform
            ' (systemName)". Image 16 is used when the node is not selected and 17 when it is, and
            ' the child nodes below follow the same pattern.
            configTree.Nodes.Add(systemConfiguration.platform & " (" & systemConfiguration.systemName & ")", systemConfiguration.platform & " (" & systemConfiguration.systemName & ")", 16, 17)
            For Each slot In slots
                adaptercounter = 0
                ' Only the first slot may have address "0"; any later slot "0" entries are skipped
                ' entirely, so the onboard slot gets a single node. Because slotcounter is not
                ' increased for a skipped slot, it still matches the node index.
                If slotcounter = 0 Or Not slot.slotAddress = "0" Then
                    If slot.slotAddress = "0" Then
                        configTree.Nodes(0).Nodes.Add("Slot: " & slot.slotAddress, "Slot: " & slot.slotAddress & " (onboard)", 16, 17)
                    Else
                        configTree.Nodes(0).Nodes.Add("Slot: " & slot.slotAddress, "Slot: " & slot.slotAddress, 16, 17)
                    End If
                    ' Adapters are matched to the current slot by slotAddress, so every adapter of
                    ' the whole system is scanned once per slot.
                    For Each adapter In adapters
                        portcounter = 0
                        If adapter.slotAddress = slot.slotAddress Then
                            configTree.Nodes(0).Nodes(slotcounter).Nodes.Add(adapter.adapterName, adapter.adapterName, 16, 17)
                            For Each port In ports
                                loopcounter = 0
                                If port.adapterNumber = adapter.adapterNumber Then
                                    configTree.Nodes(0).Nodes(slotcounter).Nodes(adaptercounter).Nodes.Add("port: " & port.portAddress, "port: " & port.portAddress, 16, 17)
                                    ' A port whose status is "<UP>" is drawn in IndianRed and so
                                    ' is its adapter, while any other port is drawn in DarkGreen.
                                    ' This matches populateAdvisory, which counts "<UP>" ports as
                                    ' used and all the rest as free.
                                    If port.portStatus = "<UP>" Then
                                        configTree.Nodes(0).Nodes(slotcounter).Nodes(adaptercounter).ForeColor = Drawing.Color.IndianRed
                                        configTree.Nodes(0).Nodes(slotcounter).Nodes(adaptercounter).Nodes(portcounter).ForeColor = Drawing.Color.IndianRed
                                    Else
                                        configTree.Nodes(0).Nodes(slotcounter).Nodes(adaptercounter).Nodes(portcounter).ForeColor = Drawing.Color.DarkGreen
                                    End If
                                    For Each loop1 In loops
                                        shelfcounter = 0
                                        ' A loop belongs to this port when its A port number
                                        ' equals the port's number; the B side is filled in later
                                        ' by identifyLoops.
                                        If loop1.AportNumber = port.portNumber Then

                                            ' On these two platform strings a loop holds at most 4
                                            ' shelves, and port "0c" gets no loop node at all. For
                                            ' example, a loop with 1 shelf reads "can add 3 more
                                            ' shelves".
                                            If systemConfiguration.platform = "FAS270C" Or systemConfiguration.platform = "FAS270" Then
                                                If port.portAddress <> "0c" Then
                                                    configTree.Nodes(0).Nodes(slotcounter).Nodes(adaptercounter).Nodes(portcounter).Nodes.Add(loop1.loopSpeed & "Gb Loop (can add " & 4 - loop1.loopShelfCount & " more shelves).", loop1.loopSpeed & "Gb Loop (can add " & 4 - loop1.loopShelfCount & " more shelves).", 16, 17)
                                                End If
                                            Else
                                                ' Every other platform allows 6 shelves per loop, so
                                                ' a loop that already has 2 shelves shows "can add 4
                                                ' more shelves".
                                                configTree.Nodes(0).Nodes(slotcounter).Nodes(adaptercounter).Nodes(portcounter).Nodes.Add(loop1.loopSpeed & "Gb Loop (can add " & 6 - loop1.loopShelfCount & " more shelves).", loop1.loopSpeed & "Gb Loop (can add " & 6 - loop1.loopShelfCount & " more shelves).", 16, 17)
                                            End If
                                            ' A loop whose A port number is lower than its B port
                                            ' number is coloured DarkGreen; the shelves under it
                                            ' get the same test.
                                            If loop1.AportNumber < loop1.BportNumber Then configTree.Nodes(0).Nodes(slotcounter).Nodes(adaptercounter).Nodes(portcounter).Nodes(loopcounter).ForeColor = Drawing.Color.DarkGreen
                                            For Each shelf In shelves
                                                diskcounter = 0
                                                If shelf.loopNumber = loop1.loopNumber Then
                                                    configTree.Nodes(0).Nodes(slotcounter).Nodes(adaptercounter).Nodes(portcounter).Nodes(0).Nodes.Add("Shelf " & shelf.shelfAddress & " A: " & shelf.moduleA & " (" & shelf.moduleAFirmware & ") B: " & shelf.moduleB & " (" & shelf.moduleBFirmware & ")", "Shelf " & shelf.shelfAddress & " A: " & shelf.moduleA & " (" & shelf.moduleAFirmware & ") B: " & shelf.moduleB & " (" & shelf.moduleBFirmware & ")", 16, 17)
                                                    ' The tooltip names the second port the loop
                                                    ' reaches, and it is only set when identifyLoops
                                                    ' gave the loop a B port other than "" or "-1".
                                                    If (loop1.BportNumber <> "") And (loop1.BportNumber <> "-1") Then configTree.Nodes(0).Nodes(slotcounter).Nodes(adaptercounter).Nodes(portcounter).Nodes(0).ToolTipText = "Also connected to: " & ports(loop1.BportNumber).portAddress
                                                    If loop1.AportNumber < loop1.BportNumber Then configTree.Nodes(0).Nodes(slotcounter).Nodes(adaptercounter).Nodes(portcounter).Nodes(loopcounter).Nodes(shelfcounter).ForeColor = Drawing.Color.DarkGreen
                                                    For Each disk In disks
                                                        If disk.shelfNumber = shelf.shelfNumber Then
                                                            ' A drive whose serial equals this spaced marker
                                                            ' still gets a node, but with placeholder text and
                                                            ' no serial tooltip.
                                                            If Not disk.driveSerialNumber = " (unidentified drive) " Then
                                                                ' Drive nodes use image 2 for both states, and their
                                                                ' text reads as capacity plus speed, for example
                                                                ' "300GB 10k rpm".
                                                                configTree.Nodes(0).Nodes(slotcounter).Nodes(adaptercounter).Nodes(portcounter).Nodes(0).Nodes(shelfcounter).Nodes.Add(disk.driveCapacity & "GB " & disk.driveSpeed & "k rpm", disk.driveCapacity & "GB " & disk.driveSpeed & "k rpm", 2, 2)
                                                                configTree.Nodes(0).Nodes(slotcounter).Nodes(adaptercounter).Nodes(portcounter).Nodes(0).Nodes(shelfcounter).Nodes(diskcounter).ToolTipText = disk.driveSerialNumber
                                                            Else
                                                                configTree.Nodes(0).Nodes(slotcounter).Nodes(adaptercounter).Nodes(portcounter).Nodes(0).Nodes(shelfcounter).Nodes.Add(" (unidentified drive) ", " (unidentified drive) ", 2, 2)
                                                            End If
                                                            diskcounter = diskcounter + 1
                                                        End If
                                                    Next
                                                    shelfcounter = shelfcounter + 1
                                                End If
                                            Next
                                            loopcounter = loopcounter + 1
                                        End If
                                    Next
                                    portcounter = portcounter + 1
                                End If
                            Next
                            adaptercounter = adaptercounter + 1
                        End If
                    Next
                    slotcounter = slotcounter + 1
                End If
            Next
            ' Only the root, the slot nodes and the adapter nodes are expanded. Ports, loops,
            ' shelves and drives stay collapsed until the user opens them.
            configTree.Nodes(0).Expand()
            For i = 0 To configTree.Nodes(0).Nodes.Count - 1 Step 1
                configTree.Nodes(0).Nodes(i).Expand()
                For i1 = 0 To configTree.Nodes(0).Nodes(i).Nodes.Count - 1 Step 1
                    configTree.Nodes(0).Nodes(i).Nodes(i1).Expand()
                Next
            Next
            configTree.EndUpdate()
        End Sub

        ''' <summary>
        ''' Fills the summary text boxes from the parsed collections and the systems spec list. The
        ''' slot, loop, port, shelf and used-port counts build up in form-level fields and are
        ''' zeroed at the end of this method.
        ''' </summary>
        Private Sub populateAdvisory(ByRef systemConfiguration As GaldaLorSystem, ByRef slots As Collection, ByRef ports As Collection, ByRef loops As Collection, ByRef shelves As Collection, ByRef disks As Collection, ByRef inSynergy As Boolean)
            Dim slot As CUA.slot
            Dim port As CUA.port
            Dim loop1 As CUA.diskLoop
            Dim lastSlot As String = ""
            Dim platformName As String
            Dim currentSystem As CUA.systemSpec
            ' Counts slots that are not onboard, only adding one when the address differs from the
            ' one before it. For example, slot addresses 0,1,1,2 give noofslots = 2, as long as
            ' entries with the same address sit next to each other.
            For Each slot In slots
                If Not lastSlot = slot.slotAddress And Not slot.slotAddress = "0" Then noofslots = noofslots + 1
                lastSlot = slot.slotAddress
            Next
            For Each loop1 In loops
                noofloops = noofloops + 1
                ' A loop's shelves are added only when its A port number is greater than its B
                ' port number, so a loop that does not pass that test adds nothing to shelfCount.
                If loop1.AportNumber > loop1.BportNumber Then shelfCount = shelfCount + loop1.loopShelfCount
            Next
            For Each port In ports
                noofports = noofports + 1
                If port.portStatus = "<UP>" Then
                    portsUsed = portsUsed + 1
                Else
                    unusedPorts = unusedPorts + 1
                End If
            Next
            ' A trailing "C" or "HA" is removed before looking up the model, so "3050HA" and
            ' "3050C" both look up "3050".
            If Microsoft.VisualBasic.Right(systemConfiguration.platform, 1) = "C" Then
                platformName = Microsoft.VisualBasic.Left(systemConfiguration.platform, Len(systemConfiguration.platform) - 1)
            ElseIf Microsoft.VisualBasic.Right(systemConfiguration.platform, 2) = "HA" Then
                platformName = Microsoft.VisualBasic.Left(systemConfiguration.platform, Len(systemConfiguration.platform) - 2)
            Else
                platformName = systemConfiguration.platform
            End If
            ' When no spec matches the stripped model name, the available and free slot boxes and
            ' both HBA part numbers keep whatever values they had before.
            For Each currentSystem In systems
                If currentSystem.controllerModel = platformName Then
                    availableSlots.Text = currentSystem.slotCount
                    unusedSlots = currentSystem.slotCount - noofslots
                    freeSlots.Text = unusedSlots
                    dualPortHBApn = currentSystem.dualPortHBA
                    quadPortHBApn = currentSystem.quadPortHBA
                End If
            Next
            usedSlots.Text = noofslots
            Numberofloops.Text = noofloops
            installedPorts.Text = noofports
            numberofshelves.Text = shelfCount
            usedPorts.Text = portsUsed.ToString
            freePorts.Text = unusedPorts.ToString
            ' Maximum raw capacity is stored in GB and divided by 1000 to show TB. For example, a
            ' maximum of 84000 GB with a current 20 gives a maximum of 84 and expansion room of
            ' 64.
            tb_maxRawTB.Text = (systemConfiguration.maxRawCapacity_GB / 1000).ToString
            tb_currentRawTB.Text = systemConfiguration.currentRawCapacity.ToString
            tb_expansionTB.Text = ((systemConfiguration.maxRawCapacity_GB / 1000) - systemConfiguration.currentRawCapacity).ToString
            tb_maxDriveCount.Text = systemConfiguration.maxDriveCount.ToString
            tb_currentDriveCount.Text = systemConfiguration.currentDriveCount.ToString
            tb_expansionDrives.Text = (systemConfiguration.maxDriveCount - systemConfiguration.currentDriveCount).ToString
            ' The unidentified-drive label and box are only made visible when identifyDrives left
            ' at least one drive it could not resolve.
            If systemConfiguration.unidentifiedDriveCount > 0 Then
                l_unidentifiedDrives.Visible = True
                unidentifiedDrives.Visible = True
                unidentifiedDrives.Text = systemConfiguration.unidentifiedDriveCount.ToString
            End If
            ' The maximum and expansion boxes for capacity and drive count are only made visible
            ' when inSynergy is True.
            If inSynergy = True Then
                tb_maxRawTB.Visible = True
                tb_expansionTB.Visible = True
                tb_maxDriveCount.Visible = True
                tb_expansionDrives.Visible = True
            End If
            ' These five counters are zeroed so that the next import starts counting from zero,
            ' because the loops above add to them rather than assign them.
            noofslots = 0
            noofloops = 0
            noofports = 0
            shelfCount = 0
            portsUsed = 0
        End Sub

        ''' <summary>
        ''' Appends every line of the stream to RichTextBox1, each followed by a line feed. The Do
        ''' loop reads one line before it checks EndOfStream.
        ''' </summary>
        Private Sub readsysConfig(ByVal systemStream As System.IO.Stream)
            Dim myline As String = ""
            Using mystreamreader As New StreamReader(systemStream)
                Do
                    myline = mystreamreader.ReadLine.ToString
                    RichTextBox1.Text = RichTextBox1.Text & myline & vbLf
                Loop Until mystreamreader.EndOfStream
                mystreamreader.Close()
            End Using
        End Sub

        Private Sub displayFilename()
            ' Each call adds a new status label, so calling it again after another import adds
            ' another panel rather than replacing the old one.
            Dim statuspanel As New ToolStripStatusLabel

            CUAStatus.SuspendLayout()
            Me.SuspendLayout()
            CUAStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {statuspanel})
            statuspanel.BorderSides = ToolStripStatusLabelBorderSides.All
            statuspanel.BorderStyle = Border3DStyle.Sunken
            statuspanel.Font = New Drawing.Font("Arial", 9, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            ' Keeps only the text after the last backslash. For example, for "C:\a\b.txt" InStrRev
            ' returns 5, so Mid starts at 6 and returns "b.txt".
            statuspanel.Text = ("File: " & Mid(FileDialog.FileName, InStrRev(FileDialog.FileName, "\") + 1, Len(FileDialog.FileName) - InStrRev(FileDialog.FileName, "\") + 1))
            statuspanel.TextAlign = ContentAlignment.MiddleLeft
            CUAStatus.ResumeLayout(False)
            CUAStatus.PerformLayout()
            Me.ResumeLayout(False)
            Me.PerformLayout()
        End Sub

        ''' <summary>
        ''' Adds a status panel that shows the partner's name and system ID after the partner
        ''' configuration has been imported.
        ''' </summary>
        Private Sub displayPartnerName(ByRef systemConfiguration As GaldaLorSystem)
            Dim statuspanel As New ToolStripStatusLabel

            CUAStatus.SuspendLayout()
            Me.SuspendLayout()
            CUAStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {statuspanel})
            statuspanel.BorderSides = ToolStripStatusLabelBorderSides.All
            statuspanel.BorderStyle = Border3DStyle.Sunken
            statuspanel.Font = New Drawing.Font("Arial", 9, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            statuspanel.Text = ("Partner name: " & systemConfiguration.partnerSystemName & " - Partner system ID: " & systemConfiguration.partnerSystemID)
            statuspanel.TextAlign = ContentAlignment.MiddleLeft
            CUAStatus.ResumeLayout(False)
            CUAStatus.PerformLayout()
            Me.ResumeLayout(False)
            Me.PerformLayout()
        End Sub

        ''' <summary>
        ''' Same as displayPartnerName, but the text is red and ends with "NO SYSCONFIG". It uses
        ''' the fields of the system passed in, because no partner file was opened.
        ''' </summary>
        Private Sub displayPartnerWarning(ByRef systemConfiguration As GaldaLorSystem)
            Dim statuspanel As New ToolStripStatusLabel

            CUAStatus.SuspendLayout()
            Me.SuspendLayout()
            CUAStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {statuspanel})
            statuspanel.BorderSides = ToolStripStatusLabelBorderSides.All
            statuspanel.BorderStyle = Border3DStyle.Sunken
            statuspanel.ForeColor = Drawing.Color.Red
            statuspanel.Font = New Drawing.Font("Arial", 9, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            statuspanel.Text = ("Partner name: " & systemConfiguration.partnerSystemName & " - Partner system ID: " & systemConfiguration.partnerSystemID & " - NO SYSCONFIG")
            statuspanel.TextAlign = ContentAlignment.MiddleLeft
            CUAStatus.ResumeLayout(False)
            CUAStatus.PerformLayout()
            Me.ResumeLayout(False)
            Me.PerformLayout()
        End Sub

        ''' <summary>
        ''' Parses the stream into the form's system collections, then fixes up drives, loops, shelf
        ''' counts and drive counts. identifyDrives must run before identifyLoops, because loops are
        ''' linked by matching serial numbers and drives that have not been resolved still carry the
        ''' placeholder serial.
        ''' </summary>
        Private Sub readSystemConfiguration(ByRef systemStream As System.IO.Stream, ByRef systemConfiguration As GaldaLorSystem)
            Try
                ' If the import fails the message is shown and the later steps still run on
                ' whatever was parsed.
                sysconfigImport.importsysconfig(systemStream, systemConfiguration, systemSlots, systemAdapters, systemPorts, systemLoops, systemShelves, systemDrives, inSynergy)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            ' Errors from these three fix-up steps are swallowed, so a failure simply leaves the
            ' earlier values in place. countDrives is not wrapped, so any exception it throws goes
            ' to the caller.
            Try
                identifyDrives(systemConfiguration, systemDrives)
            Catch ex As Exception
            End Try
            Try
                identifyLoops(systemLoops, systemDrives)
            Catch ex As Exception
            End Try
            Try
                countShelves(systemLoops, systemPorts)
            Catch ex As Exception
            End Try
            countDrives(systemConfiguration, systemLoops, systemDrives)
        End Sub

        ''' <summary>
        ''' Asks the user for the partner node's file and runs the same import and drive and loop
        ''' fix-ups into the partner collections. It does not run countShelves or countDrives on
        ''' them.
        ''' </summary>
        Private Sub readPartnerConfiguration(ByRef systemConfiguration As GaldaLorSystem, ByRef partnerConfiguration As GaldaLorSystem)
            If FileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                partnerStream = FileDialog.OpenFile
                Try
                    sysconfigImport.importsysconfig(partnerStream, partnerConfiguration, partnerSlots, partnerAdapters, partnerPorts, partnerLoops, partnerShelves, partnerDrives, inSynergy)
                    displayPartnerName(partnerConfiguration)
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
                ' The partner stream is closed whether or not the import succeeded, because the
                ' close sits after the Try block.
                partnerStream.Close()
                Try
                    identifyDrives(partnerConfiguration, partnerDrives)
                Catch ex As Exception
                End Try
                Try
                    identifyLoops(partnerLoops, partnerDrives)
                Catch ex As Exception
                End Try
            Else
                ' If the dialog is cancelled, the user is warned and a red status panel is added
                ' in place of the partner name.
                MsgBox("You need to import a corresponding sysconfig for the partner node to be sure the quote is accurate.", MsgBoxStyle.Exclamation)
                displayPartnerWarning(systemConfiguration)
            End If
        End Sub

        ''' <summary>
        ''' Reads the form-level systemConfiguration, not a parameter, to pick the platform. On
        ''' those two platforms the list is limited by the drive type of the first loop, and every
        ''' other platform is offered both FC and SATA.
        ''' </summary>
        Private Sub populateDriveTypeCombo(ByRef loops As Collection)
            Dim tempLoop As diskLoop
            driveTypeCombo.Items.Clear()
            If systemConfiguration.platform = "FAS270" Or systemConfiguration.platform = "FAS270C" Then
                ' Collection is one-based, so Item(1) is the first loop, and the collection must
                ' hold at least one loop.
                tempLoop = loops.Item(1)
                If tempLoop.driveType = "SATA" Then
                    driveTypeCombo.Items.Add("SATA")
                ElseIf tempLoop.driveType = "FC" Then
                    driveTypeCombo.Items.Add("FC")
                Else
                    driveTypeCombo.Items.Add("FC")
                    driveTypeCombo.Items.Add("SATA")
                End If
            Else
                driveTypeCombo.Items.Add("FC")
                driveTypeCombo.Items.Add("SATA")
            End If

        End Sub

        ''' <summary>
        ''' A drive that appears under two drive numbers with the same serial is reachable from two
        ''' loops. The first loop's B port is set to the second loop's A port. Every pair is
        ''' compared both ways, so both loops end up pointing at each other.
        ''' </summary>
        Private Sub identifyLoops(ByRef loops As Collection, ByRef drives As Collection)
            Dim outerdrive, innerdrive As drive
            For Each outerdrive In drives
                For Each innerdrive In drives
                    If outerdrive.driveNumber <> innerdrive.driveNumber And outerdrive.driveSerialNumber = innerdrive.driveSerialNumber Then
                        loops.Item(outerdrive.loopNumber).BportNumber = loops.Item(innerdrive.loopNumber).AportNumber
                    End If
                Next
            Next
        End Sub

        ''' <summary>
        ''' Resolves drives that came in as "(unidentified drive)" by using the same drive as seen
        ''' from another loop. It then adds any drives still unresolved to unidentifiedDriveCount,
        ''' which this method only ever increases.
        ''' </summary>
        Private Sub identifyDrives(ByRef systemConfiguration As GaldaLorSystem, ByRef drives As Collection)
            Dim outerdrive, innerdrive As drive
            Dim adrivesn As String = ""
            Dim otherloop As Int32
            For Each outerdrive In drives
                ' Three passes are made for each unresolved drive. The first finds any known
                ' serial on its loop, the second finds the other loop where that serial also
                ' appears, and the third copies serial, capacity and speed from the drive at the
                ' same driveAddress on that loop.
                If outerdrive.driveSerialNumber = "(unidentified drive)" Then
                    For Each innerdrive In drives
                        If outerdrive.loopNumber = innerdrive.loopNumber And Not innerdrive.driveSerialNumber = "(unidentified drive)" Then
                            adrivesn = innerdrive.driveSerialNumber
                            Exit For
                        End If
                    Next
                    For Each innerdrive In drives
                        If innerdrive.driveSerialNumber = adrivesn And Not innerdrive.loopNumber = outerdrive.loopNumber Then
                            otherloop = innerdrive.loopNumber
                            Exit For
                        End If
                    Next
                    For Each innerdrive In drives
                        If innerdrive.loopNumber = otherloop And innerdrive.driveAddress = outerdrive.driveAddress Then
                            outerdrive.driveSerialNumber = innerdrive.driveSerialNumber
                            outerdrive.driveCapacity = innerdrive.driveCapacity
                            outerdrive.driveSpeed = innerdrive.driveSpeed
                            Exit For
                        End If
                    Next
                End If
            Next
            ' This count runs after all resolving is done, so it only includes drives for which no
            ' matching drive was found on another loop.
            For Each outerdrive In drives
                If outerdrive.driveSerialNumber = "(unidentified drive)" Then
                    systemConfiguration.unidentifiedDriveCount = systemConfiguration.unidentifiedDriveCount + 1
                End If
            Next
        End Sub

    End Class
