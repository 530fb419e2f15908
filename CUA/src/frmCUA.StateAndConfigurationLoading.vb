Imports System.Linq
Imports System.IO
Imports System.Security.Permissions
Imports com.galdalor.asup

Imports com.galdalor.pelnevan.synergy.pluginAPI.windows
Imports com.galdalor.pelnevan.synergy.pluginAPI

Imports com.galdalor.asup.wrangler
Imports com.galdalor.asup.fetch
Imports com.galdalor.pelnevan.synergy.db
Imports System.Drawing
Imports System.Windows
Imports System.Windows.Forms

Imports WeifenLuo.WinFormsUI.Docking


Partial Public Class frmCUA
    Inherits SynergyForm


    ' Configuration variables
    Private systemConfiguration As New GaldaLorSystem ' This variable will contain the parsed details from the sysconfig file
    ''' <summary>
    ''' Set to False only by openButton_Click, before reading; readConfigs offers the partner prompt
    ''' only when it is False.
    ''' </summary>
    Private fromAsupSearch As Boolean = True ' This variable will be true if the system configuration was loaded through AutoSupport, false if loaded from a sysconfig output file
    ''' <summary>
    ''' These are VB Collections, which are 1-based. readConfigs passes them into the parsing,
    ''' advisory, tab and tree routines, and emptyCollections empties them before each load.
    ''' </summary>
    Private systemSlots As New Collection
    Private systemAdapters As New Collection
    Private systemPorts As New Collection
    Private systemLoops As New Collection
    Private systemShelves As New Collection
    Private systemDrives As New Collection

    ' Configuration variables for the partner system (if system is an HA pair)
    Private partnerSlots As New Collection
    Private partnerAdapters As New Collection
    Private partnerPorts As New Collection
    Private partnerLoops As New Collection
    Private partnerShelves As New Collection
    Private partnerDrives As New Collection

    ''' <summary>
    ''' emptyCollections does not clear these, so they are not reset between loads.
    ''' </summary>
    Private testSlots As New Collection
    Private testAdapters As New Collection
    Private testPorts As New Collection
    Private testLoops As New Collection
    Private testShelves As New Collection
    Private testDrives As New Collection

    ' Stream object this variable will the contain the stream of the open sysconfig file.

    ' Other variables used to configure the parts required to do the upgrade
    Private FC144Shelf As Integer = 0
    Private FC300Shelf As Integer = 0
    Private FC450Shelf As Integer = 0
    Private SATA500Shelf As Integer = 0
    Private SATA750Shelf As Integer = 0
    Private SATA1000Shelf As Integer = 0

    Private SFPtoSFP As Integer = 0
    Private SFPtoSFP3M As Integer = 0
    Private SFPOptical As Integer = 0
    Private LCLCcable As Integer = 0

    Private IECPowerCord As Integer = 0
    Private UKPowerCord As Integer = 0
    Private EuropeanPowerCord As Integer = 0
    Private JapanesePowerCord As Integer = 0
    Private USPowerCord As Integer = 0
    Private AustraliaPowerCord As Integer = 0

    Private Rackmountkit As Integer = 0

    Private dualPortHBA As Integer = 0
    Private quadPortHBA As Integer = 0

    Private dualPortHBApn As String = ""
    Private quadPortHBApn As String = ""

    ''' <summary>
    ''' Passed to populateAdvisory; nothing shown here changes it from False.
    ''' </summary>
    Private inSynergy As Boolean = False

    Private Searchsysconfigaonly As Boolean = False

    ' Records index for the upgrades data grid view
    Private upgradeGridrowindex As Integer = 0


    Private noofslots As Integer = 0
    Private unusedSlots As Integer = 0

    Private noofloops As Integer = 0


    Private noofports As Integer = 0
    Private shelfCount As Integer = 0

    Private portsUsed As Integer = 0
    Private portsUnused As Integer = 0
    Private unusedPorts As Integer = 0
    Private systems As Collection = New Collection

    ''' <summary>
    ''' Everything after MyBase.New uses the form's designer controls, so importTab must already
    ''' exist once the base constructor returns.
    ''' </summary>
    Public Sub New(ByVal plugin As SynergyPlugin, Optional ByVal data As MyPortfolioDataRootNode = Nothing)
        MyBase.New(plugin, data)
        Me.importTab.ImageIndex = 0
    End Sub

    Private importedok As String = "no"
    Private Declare Function DestroyIcon Lib "user32.dll" (ByVal hIcon As IntPtr) As Boolean
    Protected Overrides Sub initializeForm()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Dim toolTip1 As New System.Windows.Forms.ToolTip()

        ' Set up the ToolTip text for the Buttons.
        toolTip1.SetToolTip(Me.openButton, "Open Sysconfig -a output saved to a file. This would have been obtained from the system being upgraded.")
        toolTip1.SetToolTip(Me.AsupSearchControl1, "Enter serial number, host name or System ID in text box below. Click Search to query autosupport.")
        toolTip1.SetToolTip(Me.Open_CUA_Templates, "Open the CUA email templates. These can be emailed to the customer, confirming requirements and requesting information required to quote for the upgrade.")
        toolTip1.SetToolTip(Me.DisttoNextShelfComboBox1, "Selecting 3M will add a 3M cable to the first shelf in the group only.")
        toolTip1.SetToolTip(Me.itemQuantity, "Try to group all the disk types together when adding them. This ensures the tool accounts for shelf distances correctly")

        ' Builds the window icon from the bitmap resource through a handle from GetHicon; the form
        ' keeps a copy and the Windows handle is destroyed (user32 exists on Windows only).
        Dim hIcon As IntPtr = My.Resources.Capacity_Upgrade_Advisor_16x16.GetHicon()
        Me.Icon = CType(System.Drawing.Icon.FromHandle(hIcon).Clone(), System.Drawing.Icon)
        If Environment.OSVersion.Platform = PlatformID.Win32NT Then DestroyIcon(hIcon)
    End Sub

    Dim disableautosupport As Boolean = False

    Private Sub frmCUA_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Makes the whole label text one clickable link that carries a feedback mailto target.
        EmailFeedback.Links.Add(0, EmailFeedback.Text.Length, "mailto:cua-feedback@vendor.example?subject=Feedback on Capacity upgrade advisor")
        ' Removes the designer's existing first link, so that the templates label ends up with
        ' exactly one link spanning its text; this line throws if the label has no link.
        Open_CUA_Templates.Links.Remove(Open_CUA_Templates.Links(0))
        ' The link target is the folder holding the running assembly plus the templates subfolder.
        Open_CUA_Templates.Links.Add(0, Open_CUA_Templates.Text.Length, getAssemblyDirectory & "\Outlook_Templates")

        ' Support search is offered only when the plug-in runs standalone. Inside another host it
        ' is hidden and disabled, the flag is set, and GroupBox6 is hidden.
        If (myPlugin.getFrameworkContext = pluginAPI.ISynergyPluginOwner.FrameworkContext.STANDALONE) Then
            AsupSearchControl1.Visible = True
            AsupSearchControl1.SearchEnabled = True
        Else
            AsupSearchControl1.Visible = False
            AsupSearchControl1.SearchEnabled = False
            disableautosupport = True
            GroupBox6.Visible = False

        End If


        makeNonEditableDropDown()

    End Sub


    ''' <summary>
    ''' Returns the assembly's directory without the trailing separator (a backslash on Windows). For example, with a
    ''' location of C:\p\x.dll the last backslash is at zero-based index 4, and Mid, which is
    ''' 1-based, takes 4 characters and gives C:\p, ready for a "\subfolder" suffix.
    ''' </summary>
    Function getAssemblyDirectory()
        Dim assembly As System.Reflection.Assembly
        Dim assemblyDirectory As String
        assembly = System.Reflection.Assembly.GetExecutingAssembly()
        assemblyDirectory = assembly.Location.ToString
        ' If the path has no backslash, posn is -1 and Mid throws because the length is negative.
        Dim posn As Integer = assemblyDirectory.LastIndexOf(Path.DirectorySeparatorChar)
        assemblyDirectory = Mid(assemblyDirectory, 1, posn)
        Return assemblyDirectory
    End Function

    Private Sub openButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles openButton.Click
        Dim openFileDialog1 As New OpenFileDialog()

        openFileDialog1.InitialDirectory = "c:\"
        openFileDialog1.Filter = "txt files (*.txt)|*.txt|All files (*.*)|*.*"
        openFileDialog1.FilterIndex = 1
        openFileDialog1.RestoreDirectory = True
        openFileDialog1.FileName = ""

        ' Cancelling the dialog leaves the form and the source flag as they were.
        If openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' The flag is set before reading because readConfigs uses it to decide whether to ask
            ' for the partner's report.
            fromAsupSearch = False
            displayFilename()
            systemStream = openFileDialog1.OpenFile()
            readConfigs(systemStream, fromAsupSearch)
            systemStream.Close()
        End If

    End Sub



    ''' <summary>
    '''  main subroutine to handle the parsing of a systems configuration and the population of data on the tool.
    '''  the arguments passed are the stream object for the sysconfig file and a boolean to record whether the
    '''  file was dowloaded from the AutoSupport site (and so the sysconfig -a output will not contain the 
    '''  partner systems info
    ''' </summary>
    ''' <param name="systemStream"></param>
    ''' <param name="fromAsupsearch"></param>
    ''' <remarks></remarks>
    Private Sub readConfigs(ByRef systemStream As Stream, ByVal fromAsupsearch As Boolean)
        Dim partnerConfiguration As New GaldaLorSystem
        ' Both clears must come first. populateDetailTabs appends to its text boxes, and the
        ' collections would otherwise mix the new system with the previous one.
        clearForm()
        emptyCollections()
        ' Fills the form-level systemConfiguration from the stream; the collections and summary
        ' routines below read from what this call leaves behind.
        readSystemConfiguration(systemStream, systemConfiguration)
        systemStream.Close()
        Try

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' Switches to the second tab, zero-based, whether or not parsing found a system.
        mainTabControl.SelectTab(1)
        ' An empty serial number is the sign that no system was parsed, so every population step
        ' is skipped and the form stays cleared.
        If systemConfiguration.serialNumber <> "" Then
            populateSystemFields(systemConfiguration)
            populateSystemData(systems)
            ' Builds the upgrade advice from the same collections the later tabs and tree display.
            populateAdvisory(systemConfiguration, systemSlots, systemPorts, systemLoops, systemShelves, systemDrives, inSynergy)
            populateDriveTypeCombo(systemLoops)


            ' Each display step has its own handler, so a failure in one shows a message box and
            ' the remaining steps still run.
            Try
                populateDetailTabs(systemSlots, systemAdapters, systemPorts, systemLoops, systemShelves, systemDrives)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            Try
                populateTreeView(systemTree, systemConfiguration, systemSlots, systemAdapters, systemPorts, systemLoops, systemShelves, systemDrives)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

            ' Reports downloaded through search are treated as lacking the partner's data, so only
            ' a file-loaded cluster node leads to the partner request.
            If systemConfiguration.clusterNode = True And fromAsupsearch = False Then
                MsgBox("This system appears to be part of a cluster. To ensure the quote for the additional capacity is correct, " & vbCrLf & _
                       "you will also need to include the sysconfig output of the partner system.", MsgBoxStyle.Information)
                ' Resets the shared dialog's file name before readPartnerConfiguration runs, so no
                ' earlier choice is offered again.
                FileDialog.FileName = ""
                readPartnerConfiguration(systemConfiguration, partnerConfiguration)
                ' A partner is accepted only if its system ID equals the partner ID recorded in
                ' the main system's report.
                If systemConfiguration.partnerSystemID = partnerConfiguration.systemID Then
                    Try
                        populateTreeView(partnerTree, partnerConfiguration, partnerSlots, partnerAdapters, partnerPorts, partnerLoops, partnerShelves, partnerDrives)
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try
                Else
                    ' An empty system ID means no partner report was read, so the mismatch warning
                    ' is shown only when a different system was actually loaded.
                    If partnerConfiguration.systemID <> "" Then
                        MsgBox("This file doesn't not appear to contain the sysconfig output for the partner system.  " & vbCrLf & "This system's partner is ID: " & systemConfiguration.partnerSystemID & " (" & systemConfiguration.partnerSystemName & _
                               ")" & vbCrLf & "The system in this sysconfig output is ID: " & partnerConfiguration.systemID & " (" & partnerConfiguration.systemName & ")", MsgBoxStyle.Exclamation)
                    End If
                End If

            End If

        End If
    End Sub


    ''' <summary>
    '''  Clear all the values on the form
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub clearForm()
        ' Blanks every display field so a failed or partial load cannot show the previous system's
        ' values.
        release.Text = ""
        systemID.Text = ""
        systemName.Text = ""
        serialNumber.Text = ""
        systemModel.Text = ""
        slotText.Text = ""
        adapterText.Text = ""
        portText.Text = ""
        loopText.Text = ""
        shelfText.Text = ""
        disksText.Text = ""
        RichTextBox1.Text = ""
        availableSlots.Text = ""
        usedSlots.Text = ""
        freeSlots.Text = ""
        installedPorts.Text = ""
        usedPorts.Text = ""
        freePorts.Text = ""
        tb_maxRawTB.Text = ""
        tb_currentRawTB.Text = ""
        tb_expansionTB.Text = ""
        tb_maxDriveCount.Text = ""
        tb_currentDriveCount.Text = ""
        tb_expansionDrives.Text = ""
        unidentifiedDrives.Text = ""
        numberofshelves.Text = ""
        Numberofloops.Text = ""
        ' The maximum and expansion figures and the unidentified-drives fields start hidden for
        ' each new load.
        tb_maxRawTB.Visible = False
        tb_expansionTB.Visible = False
        tb_maxDriveCount.Visible = False
        tb_expansionDrives.Visible = False
        l_unidentifiedDrives.Visible = False
        unidentifiedDrives.Visible = False
        CUAStatus.Items.Clear()
        systemTree.Nodes.Clear()
        partnerTree.Nodes.Clear()

    End Sub


    ''' <summary>
    '''  empty all the collection in between configurations being read from sysconfig files
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub emptyCollections()
        ' Empties both the main and partner sets, together with the systems list used for the
        ' summary grid.
        systemSlots.Clear()
        systemAdapters.Clear()
        systemPorts.Clear()
        systemLoops.Clear()
        systemShelves.Clear()
        systemDrives.Clear()

        partnerSlots.Clear()
        partnerAdapters.Clear()
        partnerPorts.Clear()
        partnerLoops.Clear()
        partnerShelves.Clear()
        partnerDrives.Clear()
        systems.Clear()
    End Sub

    ''' <summary>
    '''  Take the result of reading the sysconfig and populate the form.
    ''' </summary>
    ''' <param name="systemConfiguration"></param>
    ''' <remarks></remarks>
    Private Sub populateSystemFields(ByRef systemConfiguration)
        release.Text = systemConfiguration.DOT
        systemID.Text = systemConfiguration.systemID
        systemName.Text = systemConfiguration.systemName
        serialNumber.Text = systemConfiguration.serialNumber
        systemModel.Text = systemConfiguration.platform

    End Sub

    ''' <summary>
    '''  Take the result of reading the sysconfig and populate the data grids on the slots, ports, loops, shelves and disks tabs.
    '''  Used to be just a display subroutine.
    ''' </summary>
    ''' <param name="slots"></param>
    ''' <param name="adapters"></param>
    ''' <param name="ports"></param>
    ''' <param name="loops"></param>
    ''' <param name="shelves"></param>
    ''' <param name="disks"></param>
    ''' <remarks></remarks>
    Private Sub populateDetailTabs(ByRef slots As Collection, ByRef adapters As Collection, ByRef ports As Collection, ByRef loops As Collection, ByRef shelves As Collection, ByRef disks As Collection)
        Dim a As adapter
        Dim d As drive
        Dim l As diskLoop
        Dim p As port
        Dim s As shelf
        Dim sl As slot

        ' Each item adds one line with "&=" and a line break. For example, slot 2 at address 1
        ' gives "#2 Slot address: 1". The boxes must be empty first, or the lines would be
        ' duplicated.
        For Each sl In slots
            slotText.Text &= "#" & sl.slotNumber & " Slot address: " & sl.slotAddress & vbCrLf

        Next
        For Each a In adapters
            adapterText.Text &= "#" & a.adapterNumber & " Slot address: " & a.slotAddress & " Name: " & a.adapterName & " Type: " & a.adapterType & vbCrLf
        Next
        For Each p In ports
            portText.Text &= "#" & p.portNumber & " Adapter: " & p.adapterNumber & " Port: " & p.portAddress & " Status: " & p.portStatus & vbCrLf
        Next
        For Each l In loops
            ' Each loop is listed by the port it runs from, its speed and its shelf count.
            loopText.Text &= "#" & l.loopNumber & " Port: " & l.AportNumber & " Speed: " & l.loopSpeed & " # Shelves: " & l.loopShelfCount & vbCrLf
        Next

        For Each s In shelves
            shelfText.Text &= "#" & s.shelfNumber & " Loop: " & s.loopNumber & " Shelf: " & s.shelfAddress & " Module A: " & s.moduleA & " Module B: " & s.moduleB & vbCrLf

        Next
        For Each d In disks
            ' The drive number goes through CStr explicitly, while the other members are joined by
            ' the & operator.
            disksText.Text &= "#" & CStr(d.driveNumber) & " Loop: " & d.loopNumber & ", shelf: " & d.shelfAddress & ", speed: " & d.driveSpeed & ", capacity: " & d.driveCapacity & " serial #: " & d.driveSerialNumber & vbCrLf

        Next


    End Sub

End Class
