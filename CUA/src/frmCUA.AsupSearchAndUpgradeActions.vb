Imports System.IO

Partial Public Class frmCUA
    Inherits com.galdalor.pelnevan.synergy.pluginAPI.SynergyForm

    ''' <summary>
    ''' Removes duplicate drives by serial number, then stores the drive count and the raw capacity
    ''' divided by 1000. For example, drives with serials A, B and A, each 300, give a count of 2
    ''' and 600/1000 = 0.6 assigned to currentRawCapacity.
    ''' </summary>
    Private Sub countDrives(ByRef systemConfiguration As GaldaLorSystem, ByRef diskloops As Microsoft.VisualBasic.Collection, ByRef drives As Microsoft.VisualBasic.Collection)
        Dim uniquedrives As New Microsoft.VisualBasic.Collection
        Dim diskDrive As drive
        Dim counter As Integer
        Dim rawCapacityGB As Integer

        counter = 0
        rawCapacityGB = 0

        ' True means the drive's serial number is already in uniquedrives. It is reset for every
        ' drive.
        Dim uniquedrive As Boolean = False
        For Each diskDrive In drives
            uniquedrive = False
            ' The scan is skipped for the first drive because the set is still empty then.
            If counter > 0 Then
                For Each uniquedisk As drive In uniquedrives
                    If diskDrive.driveSerialNumber = uniquedisk.driveSerialNumber Then
                        uniquedrive = True
                        Exit For
                    End If
                Next
            End If
            If uniquedrive = False Then
                ' Keyed by serial number. The duplicate scan above keeps Collection.Add from
                ' raising on a repeated key.
                uniquedrives.Add(diskDrive, diskDrive.driveSerialNumber)
                rawCapacityGB += diskDrive.driveCapacity
                counter += 1
            End If
        Next

        ' The sum is in the same units as driveCapacity. Dividing by 1000 puts it on the scale
        ' that Advise_Click uses when it compares against maxRawCapacity_GB / 1000.
        systemConfiguration.currentRawCapacity = rawCapacityGB / 1000
        systemConfiguration.currentDriveCount = counter

    End Sub

    ''' <summary>
    ''' Gives each port the shelf count of the loop that uses it on any of its A–D port numbers. If
    ''' several loops match, the last one wins. A port with no matching loop keeps its earlier
    ''' count.
    ''' </summary>
    Private Sub countShelves(ByRef systemLoops As Microsoft.VisualBasic.Collection, ByRef systemPorts As Collection)
        Dim systemLoop As diskLoop
        Dim diskPort As port

        For Each diskPort In systemPorts
            For Each systemLoop In systemLoops
                ' VB's Or evaluates all four comparisons. Any one match is enough.
                If systemLoop.AportNumber = diskPort.portNumber Or systemLoop.BportNumber = diskPort.portNumber Or systemLoop.CportNumber = diskPort.portNumber Or systemLoop.DportNumber = diskPort.portNumber Then
                    diskPort.portShelfCount = systemLoop.loopShelfCount
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Fills the given collection with one spec per controller model, keyed by model name. Each
    ''' spec carries the dual- and quad-port adapter part strings and the slot count. Adding the
    ''' same key twice raises, so each collection can only be filled once.
    ''' </summary>
    Private Sub populateSystemData(ByRef systems As Microsoft.VisualBasic.Collection)
        ' Each part string is shared by every model in its adapter family below.
        Dim n2000_2hba, n2000_4hba, f8000 As String
        n2000_2hba = "X2050B-R5"
        n2000_4hba = "X2052A-R5"
        f8000 = "X2055A-R6"
        Dim f8000_4 As String
        f8000_4 = "X2054B-R6"


        Dim mysystem As New systemSpec
        ' Each model gets its own instance. A reused instance would make every keyed entry share
        ' the last model's fields.
        Dim FAS6080, FAS6070, FAS6040, FAS6030, FAS3170, FAS3160, FAS3140, FAS3070, FAS3040, FAS3050, FAS3020, FAS2050, FAS980, FAS960, FAS940, FAS920 As systemSpec
        FAS6080 = New systemSpec
        FAS6070 = New systemSpec
        FAS6040 = New systemSpec
        FAS6030 = New systemSpec
        FAS3170 = New systemSpec
        FAS3160 = New systemSpec
        FAS3140 = New systemSpec
        FAS3070 = New systemSpec
        FAS3040 = New systemSpec
        FAS2050 = New systemSpec
        FAS3050 = New systemSpec
        FAS3020 = New systemSpec
        FAS980 = New systemSpec
        FAS960 = New systemSpec
        FAS940 = New systemSpec
        FAS920 = New systemSpec

        '9 slots F8000 system
        FAS6080.dualPortHBA = f8000
        FAS6080.quadPortHBA = f8000_4
        FAS6080.controllerModel = "FAS6080"
        FAS6080.slotCount = 9
        systems.Add(FAS6080, "FAS6080")

        FAS6070.dualPortHBA = f8000
        FAS6070.quadPortHBA = f8000_4
        FAS6070.controllerModel = "FAS6070"
        FAS6070.slotCount = 9
        systems.Add(FAS6070, "FAS6070")

        FAS6040.dualPortHBA = f8000
        FAS6040.quadPortHBA = f8000_4
        FAS6040.controllerModel = "FAS6040"
        FAS6040.slotCount = 9
        systems.Add(FAS6040, "FAS6040")

        FAS6030.dualPortHBA = f8000
        FAS6030.quadPortHBA = f8000_4
        FAS6030.controllerModel = "FAS6030"
        FAS6030.slotCount = 9
        systems.Add(FAS6030, "FAS6030")

        '4 slot F8000 system
        FAS3170.dualPortHBA = f8000
        FAS3170.quadPortHBA = f8000_4
        FAS3170.controllerModel = "FAS3170"
        FAS3170.slotCount = 4
        systems.Add(FAS3170, "FAS3170")

        FAS3160.dualPortHBA = f8000
        FAS3160.quadPortHBA = f8000_4
        FAS3160.controllerModel = "FAS3160"
        FAS3160.slotCount = 4
        systems.Add(FAS3160, "FAS3160")

        FAS3140.dualPortHBA = f8000
        FAS3140.quadPortHBA = f8000_4
        FAS3140.controllerModel = "FAS3140"
        FAS3140.slotCount = 4
        systems.Add(FAS3140, "FAS3140")

        FAS3070.dualPortHBA = f8000
        FAS3070.quadPortHBA = f8000_4
        FAS3070.controllerModel = "FAS3070"
        FAS3070.slotCount = 4
        systems.Add(FAS3070, "FAS3070")

        FAS3040.dualPortHBA = f8000
        FAS3040.quadPortHBA = f8000_4
        FAS3040.controllerModel = "FAS3040"
        FAS3040.slotCount = 4
        systems.Add(FAS3040, "FAS3040")


        '1 slot F8000 system
        FAS2050.dualPortHBA = f8000
        FAS2050.quadPortHBA = f8000_4
        FAS2050.controllerModel = "FAS2050"
        FAS2050.slotCount = 1
        systems.Add(FAS2050, "FAS2050")

        'FAS 3050 and 3020 systems
        FAS3050.dualPortHBA = n2000_2hba
        FAS3050.quadPortHBA = n2000_4hba
        FAS3050.controllerModel = "FAS3050"
        FAS3050.slotCount = 4
        systems.Add(FAS3050, "FAS3050")

        FAS3020.dualPortHBA = n2000_2hba
        FAS3020.quadPortHBA = n2000_4hba
        FAS3020.controllerModel = "FAS3020"
        FAS3020.slotCount = 4
        systems.Add(FAS3020, "FAS3020")

        'no quad port HBA for FAS900 systems
        FAS980.dualPortHBA = n2000_2hba
        FAS980.quadPortHBA = ""
        FAS980.controllerModel = "FAS980"
        FAS980.slotCount = 8
        systems.Add(FAS980, "FAS980")

        FAS960.dualPortHBA = n2000_2hba
        FAS960.quadPortHBA = ""
        FAS960.controllerModel = "FAS960"
        FAS960.slotCount = 8
        systems.Add(FAS960, "FAS960")

        FAS940.dualPortHBA = n2000_2hba
        FAS940.quadPortHBA = ""
        FAS940.controllerModel = "FAS940"
        FAS940.slotCount = 8
        systems.Add(FAS940, "FAS940")

        FAS920.dualPortHBA = n2000_2hba
        FAS920.quadPortHBA = ""
        FAS920.controllerModel = "FAS920"
        FAS920.slotCount = 8
        systems.Add(FAS920, "FAS920")

    End Sub

    ''' <summary>
    ''' Rebuilds the capacity list to match the chosen drive type and clears any capacity already
    ''' chosen. SAS leaves the list empty, so addButton_Click rejects a SAS row unless a capacity is
    ''' typed in. Every item uses the "&lt;size&gt;GB / &lt;speed&gt;K" form that addButton_Click
    ''' parses.
    ''' </summary>
    Private Sub driveTypeCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles driveTypeCombo.SelectedIndexChanged
        If driveTypeCombo.Text = "FC" Then
            capacityCombo.Text = ""
            capacityCombo.Items.Clear()
            capacityCombo.Items.Add("144GB / 15K")
            capacityCombo.Items.Add("300GB / 15K")
            capacityCombo.Items.Add("450GB / 15K")
        ElseIf driveTypeCombo.Text = "SATA" Then
            capacityCombo.Text = ""
            capacityCombo.Items.Clear()
            capacityCombo.Items.Add("500GB / 7.2K")
            capacityCombo.Items.Add("750GB / 7.2K")
            capacityCombo.Items.Add("1000GB / 7.2K")
        ElseIf driveTypeCombo.Text = "SAS" Then
            capacityCombo.Text = ""
            capacityCombo.Items.Clear()
        End If

    End Sub

    ''' <summary>
    ''' The form is cleared on every search progress report, so a new search drops any previously
    ''' loaded configuration and plan.
    ''' </summary>
    Private Sub asupsearchcontrol1_ProgressReported(ByVal sender As Object, ByVal e As com.galdalor.pelnevan.synergy.AsupWrangler.ProgressReportedEventArgs) Handles AsupSearchControl1.ProgressReported
        clearForm()
        progressLabel.Text = e.Message
        progressLabel.Visible = True
        asupProgressBar.Visible = True
        asupProgressBar.Minimum = e.Minimum
        asupProgressBar.Maximum = e.Maximum
        asupProgressBar.Value = e.Value
    End Sub

    ''' <summary>
    ''' Copies the chosen report's query, system and report rows into a freshly cleared result set.
    ''' It then asks the loader for just the configuration section, which LoadCompleted later looks
    ''' up by the same name.
    ''' </summary>
    Private Sub asupsearchcontrol1_AsupChosen(ByVal sender As Object, ByVal e As com.galdalor.pelnevan.synergy.AsupWrangler.AsupChosenEventArgs) Handles AsupSearchControl1.AsupChosen
        Me.AsupSearchResults1.Clear()
        Me.AsupSearchResults1.SearchQuery.ImportRow(e.ChosenAsup.FoundSystemRow.QueryRow)
        Me.AsupSearchResults1.FoundSystem.ImportRow(e.ChosenAsup.FoundSystemRow)
        Me.AsupSearchResults1.FoundAsup.ImportRow(e.ChosenAsup)

        Dim specifiedSectionsToProcess As Synergy.AsupFetch.AsupSectionFilterOptions = New Synergy.AsupFetch.AsupSectionFilterOptions()
        specifiedSectionsToProcess.SpecifiedSections = New String() {"SYSCONFIG-A"}

        specifiedSectionsToProcess.SkipOptions = Synergy.AsupFetch.SectionSkipOptions.SkipProprietarySections

        'Now that we have selected an asup, tell the "loader" section to load and process it...
        Me.AsupSectionLoader1.Load(e.ChosenAsup, specifiedSectionsToProcess)

    End Sub

    Private Sub asupsectionloader1_ProgressReported(ByVal sender As Object, ByVal e As com.galdalor.pelnevan.synergy.AsupWrangler.ProgressReportedEventArgs) Handles AsupSectionLoader1.ProgressReported
        ' In this sub we report the progress of loading sections from the asup we chose.

        'Update "status" label near top...
        progressLabel.Text = e.Message

        ' The search stage is over, so its bar gives way to the section-load bar.
        asupProgressBar.Visible = False

        Me.sectionProgressBar.Visible = True
        Me.sectionProgressBar.Minimum = e.Minimum
        Me.sectionProgressBar.Maximum = e.Maximum
        Me.sectionProgressBar.Value = e.Value

    End Sub

    ''' <summary>
    ''' Finds the configuration section in the loaded results and writes its contents to a temporary
    ''' file. It re-reads that file line by line, writes a tidied copy to sysconfig.txt, and runs
    ''' readConfigs and then readsysConfig on that copy.
    ''' </summary>
    Private Sub asupsectionload1_LoadCompleted(ByVal sender As Object, ByVal e As com.galdalor.pelnevan.synergy.AsupWrangler.LoadCompletedEventArgs) Handles AsupSectionLoader1.LoadCompleted
        'Handle the raw, "intact" output data returned from the extractor/parser and "stored" in the results dataset, e.LoadResults
        Me.AsupSearchResults1.ImportOtherResultsWithoutDuplication(e.LoadResults)

        ' Resets the bar to empty once the load finishes.
        sectionProgressBar.Value = sectionProgressBar.Minimum
        sectionProgressBar.Invalidate()
        progressLabel.Text = "Asup section load complete"
        progressLabel.Invalidate()

        ' Both file names are fixed, so every load overwrites the previous load's files.
        Dim tempfile As String = System.IO.Path.GetTempPath
        Dim sourceFile As String = System.IO.Path.Combine(tempfile, "sysconfig.txt")
        Dim instring As String
        Dim sysConfigtemp As String = System.IO.Path.Combine(tempfile, "sysconfig.tmp")
        Dim iFound As Integer = -1

        iFound = BindingSource1.Find("Section", "SYSCONFIG-A")
        ' Opened before the lookup so both branches can close it. Opening it empties sysconfig.txt
        ' even when the section is missing.
        Dim fileWriter As New StreamWriter(sourceFile)
        Try
        ' Becomes True at the first blank line and stays True for the rest of the file. Lines
        ' before it are copied unchanged. After it, blank lines are dropped, and any line with a
        ' marker string or a trailing comma is joined to the next line. For example, "a," followed
        ' by "b" becomes "a, b".
        Dim pastBlankLine As Boolean = False
        If iFound > -1 Then
            fromAsupSearch = True

            ' Moving Position makes Current the found row, whose Contents column holds the section
            ' text.
            BindingSource1.Position = iFound
            ' The section text is written out as one string, so the StreamReader below can split
            ' it into lines.
            Using outfile As StreamWriter = New StreamWriter(sysConfigtemp)
                outfile.WriteLine(BindingSource1.Current("Contents").ToString)

                outfile.Close()
            End Using

            Using infile As New StreamReader(sysConfigtemp)

                Do
                    instring = infile.ReadLine().ToString.Trim
                    If Len(instring) = 0 Then
                        pastBlankLine = True
                    End If

                    If pastBlankLine = True Then
                        If InStr(instring, "GALDALOR") > 0 Or InStr(instring, "System ID") > 0 Or Strings.Right(instring, 1) = "," Then
                            ' Only one following line is joined. Reading carries on after it.
                            instring = instring + " " + Trim(infile.ReadLine())
                        End If
                        If Len(instring) > 0 Then
                            fileWriter.WriteLine(instring)
                        End If
                    Else
                        fileWriter.WriteLine(instring)
                    End If
                    ' The text box shows every line after any joining, blank lines included, so it
                    ' can differ from the file written.
                    RichTextBox1.Text = RichTextBox1.Text + instring + vbLf

                Loop Until infile.EndOfStream
            End Using


            ' The writer is closed before the file is reopened for reading, so everything written
            ' is on disk.
            fileWriter.Close()
            systemStream = File.OpenRead(sourceFile)
            displayFilename()
            readConfigs(systemStream, fromAsupSearch)
            systemStream.Close()
            ' A fresh stream is opened so readsysConfig starts at the beginning of the file,
            ' whatever position readConfigs left behind.
            systemStream = File.OpenRead(sourceFile)
            readsysConfig(systemStream)
            systemStream.Close()

        Else
            ' Leaves sysconfig.txt empty, and the existing configuration is not re-parsed.
            fileWriter.Close()
            MsgBox("SYSCONFIG-A section not found in asup")
        End If
        Finally
            fileWriter.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Starts whatever the link's data names through the shell. Any failure to start it only shows
    ''' the message.
    ''' </summary>
    Private Sub Open_CUA_Templates_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Open_CUA_Templates.LinkClicked
        Dim startinfo As New ProcessStartInfo((e.Link.LinkData.ToString()))
        Try
            System.Diagnostics.Process.Start(startinfo)
        Catch ex As Exception
            MsgBox("Cannot locate Outlook templates")
        End Try
    End Sub

    ''' <summary>
    ''' Checks quantity, drive type and capacity, then splits the capacity text into size and speed
    ''' and adds a row to the upgrade grid. For example, "300GB / 15K" gives "300" (characters
    ''' before the first G) and " 15" (characters after the slash up to K, with the leading space).
    ''' </summary>
    Private Sub addButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles addButton.Click
        Dim count As Integer
        Dim drivecapacity, drivespeed As String
        drivecapacity = ""
        drivespeed = ""
        Dim addtions As String()
        count = 1

        If itemQuantity.Value <= 0 Then
            MsgBox("You must specify a quantity of shelves")
            Exit Sub
        End If

        If driveTypeCombo.Text = "" Then
            MsgBox("You must specify the type of drive")
            Exit Sub
        End If

        If capacityCombo.Text = "" Then
            MsgBox("You must specify the drive capacity")
            Exit Sub
        End If

        'split the capacity, rpm combobox
        Do
            drivecapacity = drivecapacity + Mid(capacityCombo.Text, count, 1)
            count = count + 1
        Loop Until Mid(capacityCombo.Text, count, 1) = "G"

        ' The speed starts one character after the slash, which here is the space.
        count = InStr(capacityCombo.Text, "/") + 1
        Do
            drivespeed = drivespeed + Mid(capacityCombo.Text, count, 1)
            count = count + 1
        Loop Until Mid(capacityCombo.Text, count, 1) = "K"

        ' The values go into the grid in column order. Advise_Click later reads the cells back by
        ' column name and multiplies the capacity text as a number.
        addtions = {itemQuantity.Text, driveTypeCombo.Text, drivecapacity, drivespeed, loopCombo.Text, DisttoNextShelfComboBox1.Text}
        upgradeGrid.Rows.Add(addtions)
        upgradeGridrowindex = upgradeGrid.CurrentRow.Index


    End Sub

    ''' <summary>
    ''' Only the grids are emptied. The parsed and test collections are left as they are.
    ''' </summary>
    Private Sub Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clear.Click
        upgradeGrid.Rows.Clear()
        quoteGrid.Rows.Clear()
    End Sub

    Private Sub Remove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Remove.Click
        If upgradeGrid.Rows.Count > 0 Then
            upgradeGrid.Rows.Remove(upgradeGrid.CurrentRow)
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the plan from scratch. It re-clones the parsed collections, empties the quote and
    ''' resets the counters. It then totals the drives and capacity the new shelves add, checks them
    ''' against system limits and the power-cord choice, and calls addShelves for each row only if
    ''' every check passes.
    ''' </summary>
    Private Sub Advise_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Advise.Click
        Dim fcDriveCount As Integer = 0
        Dim sataDriveCount As Integer = 0
        Dim sasDriveCount As Integer = 0
        Dim totaladdedDriveCount As Integer = 0
        Dim addedRawCapacity As Double = 0
        Dim row As Integer
        Dim openLoop As Boolean = True
        Dim powerOrder As MsgBoxResult
        Dim systemcapacitychecks As Boolean = False


        'duplicate the original collections
        cloneCollections()
        'collect the values for fc, sas and sata drives
        quoteGrid.Rows.Clear()
        zeroCounters()
        ' The early exit happens after cloning and clearing, so an empty plan still leaves the
        ' quote empty.
        If upgradeGrid.Rows.Count = 0 Then
            Exit Sub
        End If

        For row = 0 To upgradeGrid.Rows.Count - 1
            Select Case upgradeGrid.Rows(row).Cells("driveType").Value
                Case "FC"
                    ' These per-type counters add shelf quantities, not drive counts.
                    fcDriveCount = fcDriveCount + upgradeGrid.Rows(row).Cells("Quantity").Value
                    ' Each FC shelf counts as 14 drives, each SAS shelf as 20 and each SATA shelf
                    ' as 14. For example, 2 FC shelves of 300 add 28 drives and 300 × 14 × 2 =
                    ' 8400 to capacity.
                    totaladdedDriveCount = totaladdedDriveCount + (14 * upgradeGrid.Rows(row).Cells("Quantity").Value)
                    addedRawCapacity = addedRawCapacity + ((upgradeGrid.Rows(row).Cells("capacity").Value * 14) * upgradeGrid.Rows(row).Cells("Quantity").Value)

                Case "SAS"
                    sasDriveCount = sasDriveCount + upgradeGrid.Rows(row).Cells("Quantity").Value
                    totaladdedDriveCount = totaladdedDriveCount + (20 * upgradeGrid.Rows(row).Cells("Quantity").Value)
                    addedRawCapacity = addedRawCapacity + ((upgradeGrid.Rows(row).Cells("capacity").Value * 20) * upgradeGrid.Rows(row).Cells("Quantity").Value)

                Case "SATA"
                    sataDriveCount = sataDriveCount + upgradeGrid.Rows(row).Cells("Quantity").Value
                    totaladdedDriveCount = totaladdedDriveCount + (14 * upgradeGrid.Rows(row).Cells("Quantity").Value)
                    addedRawCapacity = addedRawCapacity + ((upgradeGrid.Rows(row).Cells("capacity").Value * 14) * upgradeGrid.Rows(row).Cells("Quantity").Value)
            End Select
        Next row


        ' addedRawCapacity is a Double, so the quotient keeps its fraction. 8400 becomes 8.4, and
        ' 2500 becomes 2.5.
        addedRawCapacity = addedRawCapacity / 1000
        ' The capacity check runs first. A plan that breaks both limits reports only the capacity
        ' message.
        If ((systemConfiguration.maxRawCapacity_GB / 1000) < systemConfiguration.currentRawCapacity + addedRawCapacity) Then
            MsgBox("The additional capacity exceeds the maximum capacity supported by this system")
        ElseIf (systemConfiguration.maxDriveCount < systemConfiguration.currentDriveCount + totaladdedDriveCount) Then
            MsgBox("The additional number of drives exceeds the maximum number supported by this system")
        Else
            systemcapacitychecks = True
        End If

        ' Any cord other than the default asks for confirmation. When no prompt is shown,
        ' powerOrder keeps its default value, which is not No.
        If thirdPartyPower.Text <> "IEC Power Cord" Then
            powerOrder = MsgBox("It is very unusual to specify country power cords." + vbCrLf + "Are you sure this is correct?", MsgBoxStyle.YesNo, "UK&I Power Cords Selected")
        End If
        If powerOrder = MsgBoxResult.No Then
            systemcapacitychecks = False
        End If


        ' A row whose existingLoop cell is "New" asks addShelves for a new loop. Any other value,
        ' blank included, adds the shelves to an existing loop.
        If systemcapacitychecks = True Then
            For row = 0 To upgradeGrid.Rows.Count - 1
                If upgradeGrid.Rows(row).Cells("existingLoop").Value = "New" Then
                    openLoop = False
                Else
                    openLoop = True
                End If

                addShelves(upgradeGrid.Rows(row).Cells("Quantity").Value, upgradeGrid.Rows(row).Cells("driveType").Value, upgradeGrid.Rows(row).Cells("capacity").Value, openLoop, upgradeGrid.Rows(row).Cells("DisttoNextShelf").Value)

            Next row
        End If

    End Sub
    ''' <summary>
    ''' Starts a text editor process and types the quote into it with keystrokes. It waits up to one
    ''' second before the header and before each row. If the editor is not responding at the start,
    ''' it is killed. Rows met while it is not responding are skipped without notice.
    ''' </summary>
    Private Sub outputButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles outputButton.Click
        Dim row As Integer = 0
        Dim myProc As New System.Diagnostics.Process

        ' The check is on the upgrade grid, not the quote grid, so an unrun plan types only the
        ' header.
        If upgradeGrid.Rows.Count = 0 Then
            Exit Sub
        End If

        myProc.StartInfo.FileName = "notepad.exe"
        myProc.StartInfo.WindowStyle = ProcessWindowStyle.Normal
        myProc.EnableRaisingEvents = True
        myProc.Start()

        myProc.WaitForInputIdle(1000)
        If myProc.Responding Then
            'outline the columns in the text file
            System.Windows.Forms.SendKeys.SendWait("Quantity" & vbTab & "Part #" & vbTab & vbTab & "Description" & vbCr & vbVerticalTab & vbCr & vbVerticalTab)

            For row = 0 To quoteGrid.Rows.Count - 1
                myProc.WaitForInputIdle(1000)
                If myProc.Responding = True Then
                    System.Windows.Forms.SendKeys.SendWait(quoteGrid.Rows(row).Cells("quoteQuantity").Value.ToString & vbTab & vbTab & quoteGrid.Rows(row).Cells("quotePartNumber").Value.ToString & vbTab & quoteGrid.Rows(row).Cells("quoteDescription").Value.ToString & vbCr & vbVerticalTab)
                End If
            Next row
        Else
            myProc.Kill()
        End If

    End Sub
    ''' <summary>
    ''' Tracks the row the user last clicked.
    ''' </summary>
    Private Sub upgradeGrid_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        upgradeGridrowindex = e.RowIndex
    End Sub
    ''' <summary>
    ''' Points at the first removed row's former index.
    ''' </summary>
    Private Sub upgradeGrid_RowsRemoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs)
        upgradeGridrowindex = e.RowIndex
    End Sub

    ''' <summary>
    ''' Rebuilds the six test collections as field-by-field copies of the parsed ones, each object
    ''' new. Fields not listed here are not carried over. For example, a port's portShelfCount is
    ''' not copied.
    ''' </summary>
    Private Sub cloneCollections()
        Dim systemSlot As New slot
        Dim systemAdapter As New adapter
        Dim systemPort As New port
        Dim systemLoop As New diskLoop
        Dim systemShelf As New shelf
        Dim systemDrive As New drive
        testSlots.Clear()
        testAdapters.Clear()
        testPorts.Clear()
        testLoops.Clear()
        testShelves.Clear()
        testDrives.Clear()

        For Each systemSlot In systemSlots
            Dim newSlot As New slot
            newSlot.slotAddress = systemSlot.slotAddress
            newSlot.slotNumber = systemSlot.slotNumber
            ' Keys are stored as strings. Lookups must pass the string form, because an integer
            ' passed to Collection.Item is taken as a position.
            testSlots.Add(newSlot, systemSlot.slotNumber.ToString)
        Next
        For Each systemAdapter In systemAdapters
            Dim newAdapter As New adapter
            newAdapter.adapterName = systemAdapter.adapterName
            newAdapter.adapterNumber = systemAdapter.adapterNumber
            newAdapter.adapterPortCount = systemAdapter.adapterPortCount
            newAdapter.adapterType = systemAdapter.adapterType
            newAdapter.slotAddress = systemAdapter.slotAddress
            testAdapters.Add(newAdapter, systemAdapter.adapterNumber.ToString)
        Next
        For Each systemPort In systemPorts
            Dim newPort As New port
            newPort.adapterNumber = systemPort.adapterNumber
            newPort.portAddress = systemPort.portAddress
            newPort.portName = systemPort.portName
            newPort.portNumber = systemPort.portNumber
            newPort.portStatus = systemPort.portStatus
            newPort.portText = systemPort.portText
            testPorts.Add(newPort, systemPort.portNumber.ToString)
        Next
        For Each systemLoop In systemLoops
            Dim newLoop As New diskLoop
            newLoop.AportNumber = systemLoop.AportNumber
            newLoop.BportNumber = systemLoop.BportNumber
            newLoop.CportNumber = systemLoop.CportNumber
            newLoop.DportNumber = systemLoop.DportNumber
            newLoop.driveType = systemLoop.driveType
            newLoop.loopNumber = systemLoop.loopNumber
            newLoop.loopShelfCount = systemLoop.loopShelfCount
            newLoop.loopSpeed = systemLoop.loopSpeed
            ' Loops carry their shelf count over into the copy, unlike ports.
            testLoops.Add(newLoop, systemLoop.loopNumber.ToString)
        Next
        For Each systemShelf In systemShelves
            Dim newShelf As New shelf
            newShelf.loopNumber = systemShelf.loopNumber
            newShelf.moduleA = systemShelf.moduleA
            newShelf.moduleAFirmware = systemShelf.moduleAFirmware
            newShelf.moduleB = systemShelf.moduleB
            newShelf.moduleBFirmware = systemShelf.moduleBFirmware
            newShelf.shelfAddress = systemShelf.shelfAddress
            newShelf.shelfNumber = systemShelf.shelfNumber
            ' Keyed by shelfNumber alone, so shelf numbers must be unique across all loops or Add
            ' raises.
            testShelves.Add(newShelf, systemShelf.shelfNumber.ToString)
        Next
        For Each systemDrive In systemDrives
            Dim newdrive As New drive
            newdrive.driveAddress = systemDrive.driveAddress
            newdrive.driveCapacity = systemDrive.driveCapacity
            newdrive.driveNumber = systemDrive.driveNumber
            newdrive.driveSerialNumber = systemDrive.driveSerialNumber
            newdrive.driveSpeed = systemDrive.driveSpeed
            newdrive.loopNumber = systemDrive.loopNumber
            newdrive.shelfAddress = systemDrive.shelfAddress
            newdrive.shelfNumber = systemDrive.shelfNumber
            ' Keyed by driveNumber alone, so two drives with the same number make Add raise, even
            ' when their serial numbers differ.
            testDrives.Add(newdrive, systemDrive.driveNumber.ToString)
        Next
    End Sub


End Class
