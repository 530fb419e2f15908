Imports com.galdalor.pelnevan.synergy.dbapi20

''' <summary>
''' Every parser here walks a string one character at a time with Mid and 1-based positions from
''' InStr, taking text from a fixed offset after a label up to a stop character; each scan expects
''' its label and its stop character to be present in the text it is given.
''' </summary>
Module sysconfigImport


    ''' <summary>
    ''' The header lines are skipped until the release line, and readFileHeader consumes the rest of
    ''' the header. The main loop then handles one "slot" line and its following block per pass,
    ''' adding records to the ByRef collections. Each collection is keyed by the string form of a
    ''' running counter (slotNumber, adapterNumber, portNumber, loopNumber, shelfNumber,
    ''' driveNumber) that is never reset, so keys stay unique for the whole import. Both exits
    ''' return 0; whether the database knew the platform is reported through inSynergy.
    ''' </summary>
    Public Function importsysconfig(ByVal configStream As System.IO.Stream, ByRef systemConfiguration As GaldaLorSystem, ByRef slots As Collection, ByRef adapters As Collection, ByRef ports As Collection, ByRef loops As Collection, ByRef shelves As Collection, ByRef drives As Collection, ByRef inSynergy As Boolean)

        Using configReader = New System.IO.StreamReader(configStream)

            Dim sysInput As String = ""
            Dim lineNumber As Integer = 0
            Dim slotNumber As Integer
            Dim SystemCount As Integer

            Dim adapterNumber As Integer
            Dim adapterName As String
            Dim adapterType As String
            Dim portCount As Integer

            Dim portNumber As Integer
            Dim portText As String
            Dim portAddress As String
            ' Holds the slot address of the last "slot" line that opened a slot record. It starts
            ' as "" so the first slot line always takes the first branch below.
            Dim lastPortAddress As String = ""
            ' Set by readFileHeader when the header names a partner; getPlatform and
            ' getSynergyData use it to choose the platform name suffix.
            Dim foundCluster As Boolean

            Dim loopNumber As Integer
            Dim shelfNumber As Integer
            Dim driveNumber As Integer
            Dim driveLine As String = ""
            Dim usedStorage As Integer

            ' Release text from the first header line. It is stored on systemConfiguration and
            ' used as the version key for the platform lookup.
            Dim DOT As String

            Dim inMaintenance As Boolean

            Dim synergyDatabase As DM
            Dim platform As DM.PlatformModelRow
            Dim boundPlatform As DM.BoundPlatformOSRow

            Dim synergyInformation As Boolean

            slotNumber = 0
            adapterNumber = 0
            adapterName = ""
            adapterType = ""
            portCount = 0
            portAddress = ""
            portText = ""
            portNumber = 0
            SystemCount = 0
            loopNumber = 0
            driveNumber = 0
            shelfNumber = 0
            foundCluster = False
            DOT = ""
            usedStorage = 0

            ' The database is loaded once here and then shared by the platform lookup in
            ' getSynergyData and the drive part number matching in getDrives.
            synergyDatabase = ResourceLoader.LoadDataManagerBasics()

            synergyInformation = True
            inMaintenance = True

            'Read the header from the sysconfig output file

            Do
                ' If the stream ends before the release line is found, the user is told and the
                ' function returns 0 without touching any collection.
                If Not configReader.EndOfStream Then
                    sysInput = configReader.ReadLine.ToString.Trim
                Else
                    MsgBox("This file does not appear to contain sysconfig output.")
                    Return 0
                End If
            Loop Until Left(sysInput, 16) = "GaldaLor Release"
            lineNumber = 1

            ' On return, sysInput holds the first line starting with "slot", or the last line read
            ' if the stream ran out, so the main loop starts on a slot line.
            readFileHeader(lineNumber, DOT, sysInput, systemConfiguration, foundCluster, configReader)

            'Loop to read in the remainder of sysconfig output
            Do

                ' Any other line is skipped by the Else branch, which reads one line and tries
                ' again.
                If Left(sysInput, 4) = "slot" Then 'At the beginning of each slot


                    'Get potential adapter labels for this slot and check for Fibre Channel adapter

                    driveLine = sysInput


                    ' The label of this adapter continues on the next line, so that line is joined
                    ' onto driveLine. It is consumed here and does not become part of the port
                    ' text read below.
                    If InStr(driveLine, "Fibre Channel Target Host Adapter") > 0 And Not configReader.EndOfStream Then
                        driveLine = driveLine & " " & configReader.ReadLine.ToString.Trim
                        lineNumber += 1

                    End If

                    'Slot number is in the first three bytes

                    If lastPortAddress <> getSlotAddress(sysInput) Then 'If this is a different slot address, this is an onboard port, or the first port after a card reset 
                        ' getPortText reads every line up to the next "slot" line and leaves that
                        ' line in sysInput. That is why the slot label was copied into driveLine
                        ' first, and why everything after this point reads driveLine rather than
                        ' sysInput.
                        portText = getPortText(configReader, sysInput, lineNumber)
                        ' The platform and database lookup runs only while no slot has been
                        ' recorded, so the first slot block's text must carry the "Model Name:"
                        ' field.
                        If slotNumber = 0 Then
                            systemConfiguration.platform = getPlatform(portText, foundCluster)
                            inSynergy = getSynergyData(portText, foundCluster, synergyDatabase, platform, boundPlatform, systemConfiguration, DOT)
                        End If


                        ' driveLine is used because sysInput now holds the next slot line.
                        ' Example: a label "slot 2: FC Host Adapter 2a" sets lastPortAddress to
                        ' "2".
                        lastPortAddress = getSlotAddress(driveLine)

                        ' Create new record for the slot collection
                        Dim slotInstance As New slot
                        slotInstance.slotNumber = slotNumber
                        slotInstance.slotAddress = getSlotAddress(driveLine)
                        ' The key is the slot counter as a string, such as "0", "1" and so on. A
                        ' reused key would make Collection.Add throw, which the increment below
                        ' prevents.
                        slots.Add(slotInstance, slotNumber.ToString)

                        slotNumber = slotNumber + 1

                        'onboard ports are Ethernet or NVRAM, and controllers have one each
                        'Create an adapter record for these 


                        Dim onboardAdapter As New adapter

                        ' The raw label is reduced to one of the fixed names in getAdapterName.
                        ' The comparison at the port step below relies on those exact names.
                        adapterName = getAdapterName(driveLine)
                        onboardAdapter.adapterNumber = adapterNumber
                        onboardAdapter.slotAddress = getSlotAddress(driveLine)
                        onboardAdapter.adapterName = adapterName
                        onboardAdapter.adapterPortCount = portCount
                        ' adapterType is refreshed only for FC host adapters. For any other
                        ' adapter it keeps the value from the last FC adapter seen.
                        If adapterName = "FC Host Adapter" Then
                            adapterType = getAdapterType(driveLine)
                            onboardAdapter.adapterType = adapterType
                        End If
                        adapters.Add(onboardAdapter, adapterNumber.ToString)
                        adapterNumber += 1

                    ElseIf lastPortAddress = "0" Then 'This is the first port after a card reset 
                        portText = getPortText(configReader, sysInput, lineNumber)
                        If slotNumber = 0 Then
                            systemConfiguration.platform = getPlatform(portText, foundCluster)
                            inSynergy = getSynergyData(portText, foundCluster, synergyDatabase, platform, boundPlatform, systemConfiguration, DOT)
                        End If


                        lastPortAddress = getSlotAddress(driveLine)

                        ' Create new record for the slot collection
                        Dim slotInstance As New slot
                        slotInstance.slotNumber = slotNumber
                        slotInstance.slotAddress = getSlotAddress(driveLine)
                        slots.Add(slotInstance, slotNumber.ToString)

                        slotNumber = slotNumber + 1

                        Dim cardPort As New adapter

                        ' The comparison uses the normalized name. Two adjacent blocks that both
                        ' normalize to "FC Host Adapter" therefore share one adapter record, and
                        ' their ports are counted under it.
                        If adapterName = getAdapterName(driveLine) Then
                            ' Same adapter as has been reported before, we're still in this card
                        Else
                            adapterName = getAdapterName(driveLine) 'Different adapter.  Make a record of it.
                            cardPort.adapterNumber = adapterNumber
                            cardPort.slotAddress = getSlotAddress(driveLine)
                            cardPort.adapterName = adapterName
                            cardPort.adapterPortCount = portCount
                            If adapterName = "FC Host Adapter" Then
                                adapterType = getAdapterType(driveLine)
                                cardPort.adapterType = adapterType
                            End If
                            adapters.Add(cardPort, adapterNumber.ToString)
                            adapterNumber += 1

                        End If


                    Else 'This is a line that contains the first port on a slot that is imported from cluster configurations
                        ' The slot address repeats a non-zero one, so no slot or adapter record is
                        ' made. Ports found below are attached to the most recently added adapter.
                        portText = getPortText(configReader, sysInput, lineNumber)
                    End If

                    ' A port record is made only while the latest adapter name is "FC Host
                    ' Adapter" and the port text contains neither "Host Port Id:" nor "N-port". In
                    ' the repeated-address branch, that name can come from an earlier block.
                    If adapterName = "FC Host Adapter" And InStr(portText, "Host Port Id:") = 0 And InStr(portText, "N-port") = 0 Then
                        Dim onePort As New port
                        Dim driveAdapterName As String = ""
                        onePort.portNumber = portNumber
                        ' adapterNumber has already been incremented past the last added adapter,
                        ' so subtracting one points the port at that adapter.
                        onePort.adapterNumber = adapterNumber - 1
                        onePort.portAddress = getPortAddress(driveLine)
                        ' The status is the first "<...>" span in the slot label, for example
                        ' "<UP>". Only that exact value creates a loop record below.
                        onePort.portStatus = getPortStatus(driveLine)
                        ports.Add(onePort, portNumber.ToString)

                        If onePort.portStatus = "<UP>" Then

                            Dim diskLoopAdapter As New diskLoop
                            'We now know we have a loop
                            diskLoopAdapter.loopNumber = loopNumber.ToString
                            diskLoopAdapter.AportNumber = portNumber.ToString
                            ' -1 marks a loop that is reached through one port only. Nothing in
                            ' this module fills in a second port.
                            diskLoopAdapter.BportNumber = -1
                            ' The speed is read according to the adapter type, either from the
                            ' "Link Data Rate:" field for FC or the "Enabled," field for SAS.
                            diskLoopAdapter.loopSpeed = getLoopSpeed(portText, adapterType)
                            If adapterType = "FC" Then
                                ' The shelf count is the number of times "Shelf" occurs in this
                                ' port's text. getShelves recounts it the same way to decide how
                                ' many shelf records to make.
                                diskLoopAdapter.loopShelfCount = getLoopShelfCount(portText)


                                'Treat each shelf as an individual object in the Collection.
                                getShelves(shelves, drives, inSynergy, portText, loopNumber, shelfNumber, synergyDatabase, boundPlatform, driveNumber, usedStorage, driveAdapterName)
                                ' getShelves sets driveAdapterName to "FC" or "SATA" from the
                                ' first shelf module prefix that matches. If no module matches, it
                                ' stays "".
                                diskLoopAdapter.driveType = driveAdapterName
                            End If

                            loops.Add(diskLoopAdapter, loopNumber.ToString)
                            loopNumber += 1
                        End If

                        ' The port counter advances only for ports that got a record, so port keys
                        ' stay consecutive.
                        portNumber += 1 'Increment this slot for the next (onboard onward)
                    End If

                Else 'Line after last Port Infomation
                    ' Lines outside a slot block are skipped one at a time until a "slot" line
                    ' comes up again.
                    If Not configReader.EndOfStream Then
                        sysInput = configReader.ReadLine.ToString.Trim
                        lineNumber = lineNumber + 1

                    End If

                End If


                ' Cleared so that a pass taking the Else branch cannot see the previous block's
                ' text.
                portText = ""
                lineNumber += 1
            Loop Until configReader.EndOfStream


            For Each countedDrive As drive In drives
                usedStorage += countedDrive.driveCapacity
            Next

            systemConfiguration.currentRawCapacity = usedStorage / 1000

            configReader.Close()

        End Using

        Return 0


    End Function

    Public Function readFileHeader(ByRef lineNumber As Integer, ByRef DOT As String, ByRef line As String, ByRef systemConfiguration As GaldaLorSystem, ByRef cluster As Boolean, ByRef configReader As System.IO.StreamReader)

        Do

            Select Case lineNumber
                Case 1 'First line
                    DOT = getDOT(line)
                    systemConfiguration.DOT = DOT
                Case 2 'Second line - System Host Name
                    systemConfiguration.systemID = getSystemID(line)
                    systemConfiguration.systemName = getSystemName(line)
                    ' "partner ID" on the host line marks an HA pair. The partner's ID and name
                    ' are then read from that same line, and cluster is set for the caller.
                    If InStr(line, "partner ID") > 0 Then 'if this is a cluster
                        systemConfiguration.clusterNode = True
                        systemConfiguration.partnerSystemID = getPartnerSystemID(line)
                        systemConfiguration.partnerSystemName = getPartnerSystemName(line)
                        cluster = True
                    Else
                        systemConfiguration.clusterNode = False
                    End If
                Case 3 'the serial number
                    systemConfiguration.serialNumber = getSerialNumber(line)

            End Select

            ' Lines after the third are read only to reach the first slot line; nothing else is
            ' taken from them.
            If Not configReader.EndOfStream Then
                line = configReader.ReadLine.ToString.Trim
                lineNumber += 1
            Else
                'The expected format is not here; leave the header
                Exit Do
            End If

        Loop Until Left(line, 4) = "slot"


        Return 0
    End Function


    'The following routines find relevant information in the header lines
    Public Function getDOT(ByVal currentLine As String) As String
        Dim counter As Integer
        Dim DOT As String

        ' Position 18 is the first character after the 16-character release prefix matched by the
        ' caller and the space that follows it.
        counter = 18
        DOT = ""
        Do
            DOT = DOT & Mid(currentLine, counter, 1)
            counter = counter + 1
        Loop Until Mid(currentLine, counter, 1) = ":" Or Mid(currentLine, counter, 1) = "P"

        Return DOT

    End Function

    Public Function getSystemID(ByVal currentLine As String) As String
        'Gets system ID preceding the first parenthesis
        Dim counter As Integer
        Dim systemID As String

        ' Characters are copied from position 12 up to the next space.
        counter = 12
        systemID = ""
        Do
            systemID = systemID & Mid(currentLine, counter, 1)
            counter = counter + 1
        Loop Until Mid(currentLine, counter, 1) = " "

        Return systemID

    End Function


    Public Function getSystemName(ByVal currentline As String) As String
        Dim systemName = ""
        ' The name is everything between the first "(" and the next ")". For example, "...
        ' (filer1) ..." gives "filer1".
        Dim counter = InStr(currentline, "(") + 1
        Do
            systemName = systemName & Mid(currentline, counter, 1)
            counter = counter + 1
        Loop Until Mid(currentline, counter, 1) = ")"

        Return systemName

    End Function

    Public Function getPartnerSystemID(ByVal currentLine As String) As String
        'Gets system ID preceding the first parenthesis
        Dim counter As Integer
        Dim systemID As String

        ' Adding 12 skips the 11-character "partner ID:" label and one space before copying up to
        ' the next space.
        counter = InStr(currentLine, "partner ID:") + 12
        systemID = ""
        Do
            systemID = systemID & Mid(currentLine, counter, 1)
            counter = counter + 1
        Loop Until Mid(currentLine, counter, 1) = " "

        Return systemID

    End Function

    Public Function getPartnerSystemName(ByVal currentLine As String) As String
        Dim systemName = ""
        ' InStrRev takes the last "(" on the line, which holds the partner's name, while
        ' getSystemName takes the first.
        Dim counter = InStrRev(currentLine, "(") + 1
        Do
            systemName = systemName & Mid(currentLine, counter, 1)
            counter = counter + 1
        Loop Until Mid(currentLine, counter, 1) = ")"

        Return systemName

    End Function



    Public Function getSerialNumber(ByVal currentLine As String) As String
        Dim serialnumber As String
        Dim counter As Integer

        ' Adding 22 skips the 21-character "System Serial Number:" label and one space, and
        ' copying stops at the next space.
        counter = InStr(currentLine, "System Serial Number:") + 22
        serialnumber = ""
        Do
            serialnumber = serialnumber & Mid(currentLine, counter, 1)
            counter = counter + 1
        Loop Until Mid(currentLine, counter, 1) = " "

        Return serialnumber

    End Function

    Public Function getPlatform(ByVal portText As String, ByVal cluster As Boolean) As String
        Dim platformString As String
        Dim platformCount As Integer

        ' The loop below increments before its check, so it skips the character after the colon
        ' and then any further spaces, stopping on the model name's first character.
        platformCount = InStr(portText, "Model Name:") + 11
        Do
            platformCount = platformCount + 1
        Loop Until Mid(portText, platformCount, 1) <> " "

        platformString = ""
        Do
            platformString = platformString & Mid(portText, platformCount, 1)
            platformCount = platformCount + 1
        Loop Until Mid(portText, platformCount, 1) = vbLf

        ' In a cluster, the two listed groups of model names get "HA" appended and every other
        ' model gets "C". Without a cluster the name is returned as read.
        If cluster Then
            If platformString = "FAS3170" Or platformString = "FAS3160" Or platformString = "FAS3140" Then
                Return platformString & "HA"
            ElseIf platformString = "FAS6080" Or platformString = "FAS6070" Or platformString = "FAS6040" Or platformString = "FAS6030" Then
                Return platformString & "HA"
            Else
                Return platformString & "C"
            End If
        Else

            Return platformString
        End If

    End Function


    Public Function getSlotAddress(ByVal slotName As String) As String

        Dim slotAddress As String
        Dim counter As Integer
        'portString returns from the text of that port the physical address, by stripping away whitespace and the text after it

        counter = 5
        slotAddress = ""
        Do
            slotAddress = slotAddress & Mid(slotName, counter, 1)
            counter = counter + 1
        Loop Until Mid(slotName, counter, 1) = ":"

        Return slotAddress.Trim

    End Function

    Public Function getAdapterName(ByVal line As String) As String

        Dim counter As Integer
        Dim name As String = ""

        counter = 5

        Do
            counter = counter + 1
        Loop Until Mid(line, counter, 1) = ":"

        ' The name starts two characters after the first colon, skipping ": ", and runs to the end
        ' of the line. For example, "slot 0: FC Host Adapter 0a" gives "FC Host Adapter 0a".
        name = Mid(line, counter + 2, Len(line) - counter + 1)

        ' Each label prefix maps to a fixed name, and the first match wins. Both "FC Host Adapter"
        ' and "Fibre Channel Target Host Adapter" become "FC Host Adapter", and anything unmatched
        ' becomes "Unknown Adapter".
        If Left(name, 12) = "System Board" Then
            Return "System Board"
        ElseIf InStr(name, "Ethernet Controller") > 0 Then
            Return "Ethernet Controller"
        ElseIf Left(name, 15) = "FC Host Adapter" Then
            Return "FC Host Adapter"
        ElseIf Left(name, 33) = "Fibre Channel Target Host Adapter" Then
            Return "FC Host Adapter"
        ElseIf Left(name, 16) = "SAS Host Adapter" Then
            Return "SAS Host Adapter"
        ElseIf Left(name, 24) = "GaldaLor ATA/IDE Adapter" Then
            Return "ATA/IDE Adapter"
        ElseIf Left(name, 5) = "NVRAM" Then
            Return "NVRAM"
        ElseIf Left(name, 17) = "SCSI Host Adapter" Then
            Return "SCSI Host Adapter"
        ElseIf name = "Remote Management Controller" Then
            Return "Remote Management Controller"
        ElseIf Left(name, 12) = "Interconnect" Then
            Return "Cluster Interconnect"
        Else
            'The following need testing against different setups
            Return "Unknown Adapter"

        End If

    End Function

    Public Function getAdapterType(ByVal slotLabel As String) As String

        Dim counter As Integer
        Dim adapterType As String = ""

        ' The type is the first word after ": ". An "FC Host Adapter" label gives "FC", and a
        ' "Fibre Channel Target Host Adapter" label gives "Fibre", which is mapped to "FC" below,
        ' so both report the same type.
        counter = InStr(slotLabel, ":") + 2
        Do
            adapterType = adapterType & Mid(slotLabel, counter, 1)
            counter = counter + 1
        Loop Until Mid(slotLabel, counter, 1) = " "

        If adapterType = "Fibre" Then adapterType = "FC"

        Return adapterType

    End Function


    'take actions for drives and loops once they are more clear.
    Public Function getPortAddress(ByVal slotName As String) As String

        Dim portAddress As String
        Dim counter As Integer
        'portString returns from the text of that port the physical address, by stripping away whitespace and the text after it

        counter = InStr(slotName, "Host Adapter") + 13
        portAddress = ""
        Do
            portAddress = portAddress & Mid(slotName, counter, 1)
            counter = counter + 1
        Loop Until Mid(slotName, counter, 1) = " "

        Return portAddress

    End Function

    Public Function getPortStatus(ByVal slotName As String) As String

        Dim counter As Integer
        Dim portStatus As String

        ' Copying starts at the first "<" and stops before the next ">", which is then added back,
        ' so the result keeps both brackets.
        counter = InStr(slotName, "<")
        portStatus = ""
        Do
            portStatus = portStatus & Mid(slotName, counter, 1)
            counter = counter + 1
        Loop Until Mid(slotName, counter, 1) = ">"
        portStatus = portStatus & ">"
        Return portStatus

    End Function

    Public Function getPortText(ByRef configReader As System.IO.StreamReader, ByRef line As String, ByRef lineNumber As Integer) As String

        Dim text As String = ""

        ' Each consumed line is trimmed and joined with vbLf. The later field scans use vbLf as
        ' their end-of-line marker.
        Do Until configReader.EndOfStream

            line = configReader.ReadLine.ToString.Trim

            ' The slot line that ends the block stays in the ByRef line and is not added to the
            ' text, so the caller's next pass starts on it.
            If Left(line, 4) = "slot" Then Exit Do

            text = text & line & vbLf
            lineNumber = lineNumber + 1
        Loop

        Return text

    End Function

    Public Function getLoopSpeed(ByVal portText As String, ByVal adapterType As String) As Integer

        Dim counter As Integer = 0
        Dim speed As String = ""

        ' Any type other than "FC" or "SAS" leaves speed empty. The result is converted to the
        ' Integer return type.
        Select Case adapterType
            Case "FC"
                ' For FC, the label and the spaces after it are skipped, and the first word of the
                ' rate is taken.
                counter = InStr(portText, "Link Data Rate:") + 15
                Do
                    counter = counter + 1
                Loop Until Mid(portText, counter, 1) <> " "
                ' now in Data Rate field
                Do

                    speed = speed & Mid(portText, counter, 1)
                    counter = counter + 1
                Loop Until Mid(portText, counter, 1) = " "
            Case "SAS"
                ' For SAS, the text after "Enabled," is taken up to the first ".". For example,
                ' "Enabled,  3.0 Gb/s" gives "3".
                counter = InStr(portText, "Enabled,") + 8
                Do
                    counter = counter + 1
                Loop Until Mid(portText, counter, 1) <> " "
                ' now in Data Rate field
                Do

                    speed = speed & Mid(portText, counter, 1)
                    counter = counter + 1
                Loop Until Mid(portText, counter, 1) = "."
        End Select

        Return speed

    End Function

    Public Function getLoopShelfCount(ByVal portText As String) As Integer

        Dim shelfCountString As String
        Dim shelfNumber As Integer
        Dim counter As Integer = 0

        shelfNumber = 0
        shelfCountString = ""

        ' Each pass finds the next "Shelf" and drops the text through it, counting every
        ' occurrence of the word in the port text. Two shelf lines give 2, and no match gives 0.
        Do While portText.Length >= 5
            counter = InStr(portText, "Shelf")
            If counter <= 0 Then Exit Do

            portText = portText.Substring(counter + 5)

            shelfNumber = shelfNumber + 1
        Loop
        shelfCountString = CType(shelfNumber, String)

        Return shelfCountString
    End Function

    Public Function getDrivePartNumber(ByVal slotText As String, ByVal driveAddress As Integer) As String

        Dim counter As Integer = 0
        Dim PNString As String = ""

        ' A drive record is found by its address followed by ": " and the vendor tag, written
        ' either with two spaces before the colon or with none. The offset then moves to the end
        ' of the match.
        If InStr(slotText, driveAddress & "  : GALDALOR   ") > 0 Then
            counter = InStr(slotText, driveAddress & "  : GALDALOR   ") + 16
        ElseIf InStr(slotText, driveAddress & ": GALDALOR   ") > 0 Then
            counter = InStr(slotText, driveAddress & ": GALDALOR   ") + 14
        Else
            'Drive address we're looking for isn't in the text at all.
        End If

        If counter > 0 Then
            If driveAddress >= 100 Then counter = counter + 1 ' There's an extra space between the ":" and the GaldaLor in a three digit address drive record 

            ' The loop steps before it copies, so the characters after the offset are collected up
            ' to and including the first "_". For example, "X123_..." collects "X123_".
            Do Until Mid(slotText, counter, 1) = "_"
                counter = counter + 1
                PNString = PNString & Mid(slotText, counter, 1)
            Loop

            ' The trailing character removed here is the "_" that ended the scan, so "X123_"
            ' becomes "X123". An address with no match returns "".
            PNString = Left(PNString, Len(PNString) - 1).ToUpper 'Gets rid of annoying space between the part number and firmware 

        End If

        Return PNString
    End Function

    Public Function getDriveSerialNumber(ByVal slotText As String, ByVal driveAddress As Integer) As String

        Dim counter As Integer = 0
        Dim SNString As String = ""
        Dim SN As String = ""

        If InStr(slotText, driveAddress & "  : GALDALOR   ") > 0 Then
            counter = InStr(slotText, driveAddress & "  : GALDALOR   ") + 14
        ElseIf InStr(slotText, driveAddress & ": GALDALOR   ") > 0 Then
            counter = InStr(slotText, driveAddress & ": GALDALOR   ") + 12
        Else
            'Drive address we're looking for isn't in the text at all.
        End If

        If counter > 0 Then
            If driveAddress >= 100 Then counter = counter + 1 ' There's an extra space between the ":" and the GaldaLor in a three digit address drive record 

            ' The rest of the drive record line is copied up to its vbLf.
            Do
                SNString = SNString & Mid(slotText, counter, 1)
                counter = counter + 1
            Loop Until Mid(slotText, counter, 1) = vbLf

            'Drive serial number is what stands between the last "(" of the drive record and its final character.

            SN = Mid(SNString, InStrRev(SNString, "(") + 1, Len(SNString) - InStrRev(SNString, "(") - 1)
        End If

        Return SN
    End Function

    Public Function getModuleA(ByVal slotText As String, ByVal shelfAddress As Integer) As String
        Dim counter As Integer = 0
        Dim moduleString As String

        ' Adding 9 moves past "Shelf n: " for a one-digit shelf address, and the module name is
        ' the first word after it.
        counter = InStr(slotText, "Shelf " & shelfAddress & ": ") + 9

        moduleString = ""
        Do
            moduleString = moduleString & Mid(slotText, counter, 1)
            counter = counter + 1
        Loop Until Mid(slotText, counter, 1) = " "

        Return moduleString
    End Function

    Public Function getModuleB(ByVal slotText As String, ByVal shelfAddress As Integer) As String
        Dim counter As Integer = 0
        Dim moduleString As String

        counter = InStr(slotText, "Shelf " & shelfAddress & ": ") + 9

        moduleString = ""
        Do
            moduleString = moduleString & Mid(slotText, counter, 1)
            counter = counter + 1
        Loop Until Mid(slotText, counter, 1) = " "

        Return moduleString
    End Function

    Public Function getModuleAFirmware(ByVal slotText As String, ByVal shelfAddress As Integer) As String
        Dim counter As Integer = 0
        Dim moduleString As String
        Dim moduleLine As String = ""

        ' The whole shelf line after "Shelf n: " is copied first, so that the "A:" search below
        ' stays within this shelf's line.
        counter = InStr(slotText, "Shelf " & shelfAddress & ": ") + 9

        moduleString = ""
        Do
            moduleLine = moduleLine & Mid(slotText, counter, 1)
            counter = counter + 1
        Loop Until Mid(slotText, counter, 1) = vbLf

        ' Adding 3 skips "A:" and one space, and the firmware is taken up to the next space.
        counter = InStr(moduleLine, "A:") + 3
        Do
            moduleString = moduleString & Mid(moduleLine, counter, 1)
            counter = counter + 1
        Loop Until Mid(moduleLine, counter, 1) = " "

        Return moduleString
    End Function

    Public Function getModuleBFirmware(ByVal slotText As String, ByVal shelfAddress As Integer) As String
        Dim counter As Integer = 0
        Dim moduleString As String
        Dim moduleLine As String = ""

        counter = InStr(slotText, "Shelf " & shelfAddress & ": ") + 9

        moduleString = ""
        Do
            moduleLine = moduleLine & Mid(slotText, counter, 1)
            counter = counter + 1
        Loop Until Mid(slotText, counter, 1) = vbLf

        ' The B firmware runs from after "B: " to the end of the shelf line, not to the next
        ' space.
        counter = InStr(moduleLine, "B:") + 3
        Do
            moduleString = moduleString & Mid(moduleLine, counter, 1)
            counter = counter + 1
        Loop Until counter = Len(moduleLine) + 1

        Return moduleString
    End Function

    'Converted from Sub to Function for managing migration
    'inSynergy output will be a concern but not dealt with in this migration
    Function getSynergyData(ByVal porttext As String, ByVal cluster As Boolean, ByRef SynergyDB As DM, ByRef platform As DM.PlatformModelRow, ByRef boundPlatform As DM.BoundPlatformOSRow, ByRef systemConfiguration As GaldaLorSystem, ByVal DOT As String) As Boolean

        ' The result is True only if the platform name is found. Version and limit lookups that
        ' fail afterwards only show a message.
        Dim inSynergy As Boolean = True
        Dim synergyInformation As Boolean = True
        Dim reportedDOT As String = ""

        Try
            ' The key is rebuilt from the port text with the same cluster suffix rule as
            ' systemConfiguration.platform. A missing key stops all further database lookups for
            ' this import.
            platform = SynergyDB.Vendor("GaldaLor").Platforms.Item(getPlatform(porttext, cluster))
        Catch ex As KeyNotFoundException
            inSynergy = False
            MsgBox("Platform " & systemConfiguration.platform & " not found in Synergy database." & vbCr & "It is not possible to advise on this upgrade.")
        End Try

        If inSynergy Then
            Try
                boundPlatform = platform.VersionedSelves(DOT)
            Catch ex As Data.StrongTypingException
                MsgBox("ste")
            Catch ex As NullReferenceException
                MsgBox("nr")
            Catch ex As IndexOutOfRangeException
                MsgBox("ioor")
            Catch ex As KeyNotFoundException
                ' If the exact release is not listed, a fixed fallback version is chosen from the
                ' first three characters. For example, "7.2" followed by anything uses "7.2.3".
                ' Any other prefix leaves boundPlatform unchanged and reports an empty version in
                ' the message.
                Dim PartialDOT As String = Mid(DOT, 1, 3)
                If PartialDOT = "7.3" Then
                    boundPlatform = platform.VersionedSelves("7.3")
                    reportedDOT = "7.3"
                ElseIf PartialDOT = "7.2" Then
                    boundPlatform = platform.VersionedSelves("7.2.3")
                    reportedDOT = "7.2.3"
                ElseIf PartialDOT = "7.1" Then
                    boundPlatform = platform.VersionedSelves("7.1.3")
                    reportedDOT = "7.1.3"
                ElseIf PartialDOT = "7.0" Then
                    boundPlatform = platform.VersionedSelves("7.0.6")
                    reportedDOT = "7.0.6"
                End If
                MsgBox(systemConfiguration.DOT & " running on " & systemConfiguration.platform & " not found in Synergy database. Assuming " & reportedDOT & ".")
            End Try

        End If

        ' Each limit is read in its own Try, so a missing drive limit does not stop the capacity
        ' limit from being read.
        If inSynergy And synergyInformation Then
            Try
                systemConfiguration.maxDriveCount = boundPlatform.MaxDriveCount

            Catch ex As Exception
                MsgBox("The Synergy database doesn't currently record the maximum number of drives supported by this system with this version of Data ONTAP." & vbCr & "It is not possible to advise on this upgrade.")
            End Try

            Try
                ' The raw capacity limit from the database is converted to Int32 before being
                ' stored.
                systemConfiguration.maxRawCapacity_GB = Convert.ToInt32(boundPlatform.MaxRawCapacity_GB)
            Catch ex As Exception
                MsgBox("The Synergy database doesn't currently record the maximum capacity supported by this system with this version of Data ONTAP." & vbCr & "It is not possible to advise on this upgrade.")
            End Try

            Return True
        Else
            Return False
        End If

    End Function

    Function getShelves(ByRef shelves As Collection, ByRef drives As Collection, ByRef inSynergy As Boolean, ByVal portText As String, ByRef loopCount As Integer, ByRef shelfCount As Integer, ByRef SynergyDB As DM, ByRef boundPlatform As DM.BoundPlatformOSRow, ByRef driveCount As Integer, ByVal currentRawCapacity As Integer, ByRef driveType As String)
        ' The shelf count comes from the same "Shelf" occurrence count that the caller stored on
        ' the loop.
        Dim shelves_in_loop As Integer = getLoopShelfCount(portText)
        Dim shelfAddress As Integer
        Dim shelf_counter As Integer

        For shelf_counter = 1 To shelves_in_loop
            ' Create new record for the shelf Collection
            Dim oneShelf As New shelf
            Dim driveCount_offset As Integer = 0
            ' shelf_counter is the position of the shelf in the text, counting from 1. The
            ' physical address is read from that occurrence.
            shelfAddress = getShelfPhysicalAddress(shelf_counter, portText)

            oneShelf.shelfNumber = shelfCount
            oneShelf.loopNumber = loopCount.ToString
            oneShelf.shelfAddress = shelfAddress
            oneShelf.moduleA = getModuleA(portText, shelfAddress)
            oneShelf.moduleB = getModuleB(portText, shelfAddress)
            oneShelf.moduleAFirmware = getModuleAFirmware(portText, shelfAddress)
            oneShelf.moduleBFirmware = getModuleBFirmware(portText, shelfAddress)

            shelves.Add(oneShelf, shelfCount.ToString)

            ' The drive type follows the A module's name prefix: "ESH" gives "FC" and "AT" gives
            ' "SATA". Other prefixes keep the previous value.
            If Left(oneShelf.moduleA, 3) = "ESH" Then
                driveType = "FC"
            ElseIf Left(oneShelf.moduleA, 2) = "AT" Then
                driveType = "SATA"
            End If

            ' Drive addresses start at 16 times the shelf address for addresses 1 to 6. For
            ' example, shelf 2 gives addresses 32 to 45 in getDrives. Any other address starts at
            ' 0.
            Select Case shelfAddress
                Case 1
                    driveCount_offset = 16
                Case 2
                    driveCount_offset = 32
                Case 3
                    driveCount_offset = 48
                Case 4
                    driveCount_offset = 64
                Case 5
                    driveCount_offset = 80
                Case 6
                    driveCount_offset = 96
            End Select

            ' The physical address read above is passed as the drive's shelf address.
            getDrives(drives, driveCount_offset, portText, inSynergy, SynergyDB, boundPlatform, driveCount, loopCount, shelfCount, shelfAddress, currentRawCapacity)
            shelfCount += 1

        Next

        Return 0
    End Function

    Function getShelfPhysicalAddress(ByVal shelfAddress As Integer, ByVal portText As String) As Object
        Dim counter As Integer = 0
        Dim shelfAdrText As String
        Dim actualAddress As Integer = 0

        'shelfAddress isn't necessarily the physical address of the shelf.
        shelfAdrText = ""

        'Move portText to the portion containing the shelf address
        Do Until actualAddress = shelfAddress
            ' This steps through the text to the requested occurrence of "Shelf". The character
            ' after "Shelf " is returned, so only a one-digit address is read. For example, "Shelf
            ' 3: ..." gives "3".
            counter = InStr(portText, "Shelf")
            portText = portText.Substring(counter + 5)
            actualAddress += 1
        Loop

        Return Mid(portText, 1, 1)
    End Function

    Function getDrives(ByRef drives As Collection, ByVal firstDrive As Integer, ByVal portText As String, ByRef inSynergy As Boolean, ByRef SynergyDB As DM, ByVal boundPlatform As DM.BoundPlatformOSRow, ByRef driveCount As Integer, ByRef loopCount As Integer, ByRef shelfCount As Integer, ByRef shelfAddress As Integer, ByRef currentRawCapacity As Integer) As Object
        Dim driveAddress As Integer
        Dim driveCount_offset As Integer

        'Within a shelf, the addresses are sorted by address and not necessarily by physical address or identity.

        For driveCount_offset = firstDrive To firstDrive + 13
            ' Create new record for the drive Collection
            Dim oneDrive As New drive
            driveAddress = 0
            Dim PN As String = ""
            Dim SN As String = ""

            PN = getDrivePartNumber(portText, driveCount_offset)
            'We changed from getting PN and FW separately to getting the full PN
            'There's only so many PN/model combinations for so many drive models; check the full PN to be correct

            'Check if drive PN exists in Synergy and get drive data from SynergyDB if so.

            Dim gotSynDrive As Boolean = False
            Dim synDrive As DM.DriveRow
            For Each synDrive In SynergyDB.Drive
                ' The part number read from the text is matched against database part numbers with
                ' an "A" or "B" suffix. Exit For leaves synDrive on the matching row, which the
                ' speed and capacity lines below read.
                If synDrive.PartNumber = PN & "A" Or synDrive.PartNumber = PN & "B" Then
                    gotSynDrive = True
                    Exit For
                End If
            Next

            ' If there is no part number, no database match, or no platform data, the drive is
            ' marked unidentified. Its speed and capacity are then set to 0.
            If PN <> "" And gotSynDrive And inSynergy Then
                SN = getDriveSerialNumber(portText, driveCount_offset)
            Else
                gotSynDrive = False
                SN = "(unidentified drive)"
            End If

            oneDrive.driveNumber = driveCount
            oneDrive.loopNumber = loopCount.ToString
            oneDrive.shelfNumber = shelfCount
            oneDrive.shelfAddress = shelfAddress
            oneDrive.driveAddress = driveCount_offset
            If gotSynDrive And inSynergy Then
                ' The speed is rounded to one decimal place and the marketing capacity to whole
                ' gigabytes.
                oneDrive.driveSpeed = Math.Round(synDrive.DriveSpeed, 1)
                oneDrive.driveCapacity = Math.Round(synDrive.MarketingCapacity_GB, 0)
            Else
                oneDrive.driveSpeed = 0
                oneDrive.driveCapacity = 0
                SN = "(unidentified drive)"
            End If
            oneDrive.driveSerialNumber = SN
            Try
                ' A key already in the collection makes Add throw. The drive is then dropped, and
                ' the import carries on.
                drives.Add(oneDrive, driveCount.ToString)
            Catch Excpt As ArgumentException
                'This should not happen.  But the duplicate drive serial number should not completely halt the migration.
            End Try


            ' The drive counter advances even when Add fails, so later keys never reuse a number.
            driveCount += 1
        Next

        Return 0
    End Function


End Module
