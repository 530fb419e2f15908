Imports com.galdalor.pelnevan.synergy.framework
Imports com.galdalor.pelnevan.synergy.pluginAPI
Imports CUA
Imports Xunit

Public Class CapacityUpgradeAdvisorTests

    Private Shared ReadOnly strSysconfig As String = Path.Combine(Path.GetDirectoryName(GetType(CapacityUpgradeAdvisorTests).Assembly.Location), "sysconfig-a.txt")

    Private Shared Function text(ByVal frm As Form, ByVal strControl As String) As String
        Return CType(Member(frm, strControl), Control).Text
    End Function

    Private Shared Sub click(ByVal frm As Form, ByVal strButton As String)
        CType(Member(frm, strButton), Button).PerformClick()
    End Sub

    ''' <summary>
    ''' Answers the file dialog titled strTitle with the file strFile.
    ''' </summary>
    Friend Shared Sub AnswerFile(ByVal strTitle As String, ByVal strFile As String)
        Dialogs.Answers(strTitle) = Sub(f)
                                        f.Controls.OfType(Of ComboBox)().Single(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = strFile
                                        f.Controls.OfType(Of Button)().Single(Function(b) b.Text = strTitle).PerformClick()
                                    End Sub
    End Sub

    ''' <summary>
    ''' Searches the ASUP repository with the search control and waits for its results tree to fill.
    ''' </summary>
    Friend Shared Function SearchRepository(ByVal search As Control, ByVal strQuery As String) As TreeView
        CType(Member(search, "queryBox"), TextBox).Text = strQuery
        CType(Member(search, "searchButton"), Button).PerformClick()
        Dim tree As TreeView = Member(search, "resultsTree")
        Dim until As Date = Now.AddSeconds(30)
        While tree.Nodes.Count = 0 AndAlso Now < until
            Application.DoEvents()
        End While
        Return tree
    End Function

    ''' <summary>
    ''' Opens the advisor from its Capacity Modeling menu item and reads the sysconfig -a file.
    ''' </summary>
    Private Shared Function openWithFile(ByVal strFile As String) As frmCUA
        Dim main As frmMainSynergy = OpenMainWindow()
        Dim mnu As ToolStripMenuItem = Member(main, "CapacityModelingToolStripMenuItem")
        mnu.DropDownItems.Cast(Of ToolStripItem)().Single(Function(i) i.Text = "Capacity Upgrade Advisor").PerformClick()
        Dim frm As frmCUA = Application.OpenForms.OfType(Of frmCUA)().Last()
        AnswerFile("Open", strFile)
        click(frm, "openButton")
        Return frm
    End Function

    ''' <summary>
    ''' The Capacity Modeling menu item opens the advisor; a sysconfig -a of a FAS3140 with one
    ''' DS14 shelf of fourteen 300 GB drives on two ports (multipath) fills the system, slot, loop,
    ''' shelf and drive views. Quoted: a 300 GB shelf on the existing loop (shelf-to-shelf cables), a
    ''' 450 GB shelf on a new loop over the two free ports (optical SFPs and LC cables for both paths),
    ''' power cords for both, and a 500 GB SATA shelf on a new loop pair of a quad-port HBA, as no free
    ''' port is left for it (optical SFPs and LC cables again, power cords).
    ''' </summary>
    <Fact>
    Public Sub AdvisorReadsASysconfigAndQuotesAShelf()
        OnUi(Sub()
                 Dim frm As frmCUA = openWithFile(strSysconfig)
                 Assert.Equal(WeifenLuo.WinFormsUI.Docking.DockState.Document, frm.DockState)
                 Assert.Equal({"FAS3140", "7.3.1", "700000123403", "filer03"}, {"systemModel", "release", "serialNumber", "systemName"}.Select(Function(c) text(frm, c)))
                 Assert.Equal({"1", "4", "2", "2", "1", "14", "420"}, {"usedSlots", "installedPorts", "usedPorts", "Numberofloops", "numberofshelves", "tb_currentDriveCount", "tb_maxDriveCount"}.Select(Function(c) text(frm, c)))
                 Assert.Contains("#1 Loop: 1 Shelf: 1 Module A: ESH4", text(frm, "shelfText"))
                 Assert.Contains("#0 Loop: 0, shelf: 1, speed: 15, capacity: 300 serial #: DRV00016", text(frm, "disksText"))

                 CType(Member(frm, "mainTabControl"), TabControl).SelectedTab = Member(frm, "adviseTab")
                 For Each row As String() In {({"FC", "300GB / 15K", "Existing"}), ({"FC", "450GB / 15K", "New"}), ({"SATA", "500GB / 7.2K", "New"})}
                     CType(Member(frm, "driveTypeCombo"), ComboBox).SelectedItem = row(0)
                     CType(Member(frm, "capacityCombo"), ComboBox).SelectedItem = row(1)
                     CType(Member(frm, "loopCombo"), ComboBox).SelectedItem = row(2)
                     click(frm, "addButton")
                 Next
                 click(frm, "Advise")
                 Dim grid As DataGridView = Member(frm, "quoteGrid")
                 Assert.Equal({"1 974015A-ESH4-QS-R5", "1 X54015A-ESH4-QS-R5", "1 DSX-7.0TB-QS-R5", "2 X6530-R6", "8 X6539-R6", "4 X6524-R6", "6 X800-42U-R6", "1 X2054B-R6"}, grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells(0).Value & " " & r.Cells(1).Value))
             End Sub)
    End Sub

    ''' <summary>
    ''' Standalone (a plug-in without the host) the advisor offers the ASUP search: filer01 is found in
    ''' the repository, its ASUP chosen, and its SYSCONFIG-A section read like a file: two loops, each
    ''' with a full DS14 shelf of 300 GB drives that the catalogue knows.
    ''' </summary>
    <Fact>
    Public Sub StandaloneAdvisorReadsAnAsupChosenThroughTheWizard()
        OnUi(Sub()
                 OpenMainWindow()
                 Dim frm As frmCUA = New CUAPlugin().openNewForm(Nothing, Nothing)
                 Dim search As Control = Member(frm, "AsupSearchControl1")
                 Assert.True(search.Visible)
                 Dim tree As TreeView = SearchRepository(search, "filer01")
                 Dim asup As TreeNode = tree.Nodes(0).Nodes(0)
                 Invoke(tree, "OnNodeMouseDoubleClick", New TreeNodeMouseClickEventArgs(asup, MouseButtons.Left, 2, 0, 0))
                 Assert.Equal({"FAS3140HA", "7.3.1", "700000123401", "filer01"}, {"systemModel", "release", "serialNumber", "systemName"}.Select(Function(c) text(frm, c)))
                 Assert.Equal({"2", "2", "28", "8.4"}, {"Numberofloops", "numberofshelves", "tb_currentDriveCount", "tb_currentRawTB"}.Select(Function(c) text(frm, c)))
                 frm.Close()
             End Sub)
    End Sub

    ''' <summary>
    ''' 40 shelves of 1 TB drives (560 TB) exceed the FAS3140's 420 TB: the advice is refused with a
    ''' message and nothing is quoted.
    ''' </summary>
    <Fact>
    Public Sub AdviceBeyondTheSystemsMaximumIsRefused()
        OnUi(Sub()
                 Dim frm As frmCUA = openWithFile(strSysconfig)
                 CType(Member(frm, "mainTabControl"), TabControl).SelectedTab = Member(frm, "adviseTab")
                 CType(Member(frm, "itemQuantity"), NumericUpDown).Value = 40
                 CType(Member(frm, "driveTypeCombo"), ComboBox).SelectedItem = "SATA"
                 CType(Member(frm, "capacityCombo"), ComboBox).SelectedItem = "1000GB / 7.2K"
                 click(frm, "addButton")
                 Dim nSeen As Integer = Dialogs.Seen.Count
                 click(frm, "Advise")
                 Assert.Equal(nSeen + 1, Dialogs.Seen.Count)
                 Assert.Equal(0, CType(Member(frm, "quoteGrid"), DataGridView).Rows.Count)
             End Sub)
    End Sub

    ''' <summary>
    ''' A file without sysconfig output leaves the form empty; a platform the catalogue lacks is read
    ''' but it has no limits (maximum drives) to advise within.
    ''' </summary>
    <Fact>
    Public Sub FilesTheAdvisorCannotAdviseOnAreRefused()
        OnUi(Sub()
                 Dim strNotSysconfig As String = Path.Combine(TempDir, "notes.txt")
                 File.WriteAllText(strNotSysconfig, "no sysconfig here" & vbLf)
                 Dim frm As frmCUA = openWithFile(strNotSysconfig)
                 Assert.Equal("", text(frm, "systemModel"))

                 Dim strUnknown As String = Path.Combine(TempDir, "unknown.txt")
                 File.WriteAllText(strUnknown, File.ReadAllText(strSysconfig).Replace("FAS3140", "FAS9999"))
                 frm = openWithFile(strUnknown)
                 Assert.Equal("FAS9999", text(frm, "systemModel"))
                 Assert.Equal("0", text(frm, "tb_maxDriveCount"))
             End Sub)
    End Sub

End Class
