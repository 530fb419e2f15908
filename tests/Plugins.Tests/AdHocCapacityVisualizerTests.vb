Imports com.galdalor.pelnevan.synergy.framework
Imports com.galdalor.pelnevan.synergy.pluginAPI
Imports com.galdalor.pelnevan.synergy.plugins.adHocCapacityVisualizer
Imports Dundas.Gauges.WinControl
Imports ICreate.Controls.Bars
Imports Xunit

Public Class AdHocCapacityVisualizerTests

    Private Shared Function indicator(ByVal frm As Form, ByVal strGauge As String) As Double
        Return CType(Member(frm, strGauge), GaugeContainer).NumericIndicators("Indicator1").Value
    End Function

    Private Shared Sub pick(ByVal frm As Form, ByVal strCombo As String, ByVal strText As String)
        Dim cb As ComboBox = Member(frm, strCombo)
        cb.SelectedIndex = cb.FindStringExact(strText)
        Assert.Equal(strText, cb.Text)
    End Sub

    Private Shared Sub clickBar(ByVal frm As SynergyForm, ByVal strButton As String)
        frm.Activate()
        Dim bb As ButtonBarButton = Member(frm, strButton)
        bb.Parent.Controls.OfType(Of Button)().Single(Function(b) b.Text = bb.Text).PerformClick()
    End Sub

    ''' <summary>
    ''' Answers the number dialog with n.
    ''' </summary>
    Private Shared Sub enterNumber(ByVal n As Integer)
        Dialogs.Answers("Enter Number") = Sub(f)
                                              CType(f.Controls.Find("nudValue", True)(0), NumericUpDown).Value = n
                                              CType(f.Controls.Find("btnOK", True)(0), Button).PerformClick()
                                          End Sub
    End Sub

    ''' <summary>
    ''' Opens the visualizer from the Home page's second tile.
    ''' </summary>
    Friend Shared Function Open() As frmAdHocCapacityVisualizer
        Dim main As frmMainSynergy = OpenMainWindow()
        ClickMenu(main, "TipsToolStripMenuItem")
        Dim home As frmTips = Application.OpenForms.OfType(Of frmTips)().Last()
        CType(Member(home, "PluginCommandLink2"), CommandLink).PerformClick()
        Dim frm As frmAdHocCapacityVisualizer = Application.OpenForms.OfType(Of frmAdHocCapacityVisualizer)().Last()
        Assert.Equal(WeifenLuo.WinFormsUI.Docking.DockState.Document, frm.DockState)
        Return frm
    End Function

    ''' <summary>
    ''' Picks FAS3140, ONTAP 7.3.1, 300 GB FC drives in two DS14 shelves, RAID-DP.
    ''' </summary>
    Friend Shared Sub PickTwoShelves(ByVal frm As frmAdHocCapacityVisualizer)
        pick(frm, "cbOperatingSystem", "ONTAP 7.3.1")
        pick(frm, "cbPlatform", "FAS3140")
        pick(frm, "cbDriveType", "X290A (300GB FC, 15k)")
        pick(frm, "cbNumberOfDisksPerShelf", "14 Disks (DS14-MK4-FC)")
        pick(frm, "cbQtyShelves", "2")
        pick(frm, "cbRAIDType", "RAID-DP")
    End Sub

    ''' <summary>
    ''' 28 drives with 2 spares in RAID-DP groups of 16 give 2 groups: 4 parity and 22 data disks; at
    ''' 272 GiB right-sized per drive and 20% snapshot reserve, 4.207 TiB stay usable. The snapshot
    ''' reserve knob is turned to 50%, spares and group size set by number; Print, Export, Copy to My Portfolio,
    ''' Clone and Reset follow, and the copy reopens from My Portfolio.
    ''' </summary>
    <Fact>
    Public Sub VisualizerCalculatesAndRoundTripsThroughMyPortfolio()
        OnUi(Sub()
                 Dim frm As frmAdHocCapacityVisualizer = Open()
                 Dim strDefaultPlatform As String = CType(Member(frm, "cbPlatform"), ComboBox).Text
                 PickTwoShelves(frm)
                 Assert.Equal({28.0, 2.0, 4.0, 22.0}, {indicator(frm, "gcTotalDrives"), indicator(frm, "gcTotalHotSpares"), indicator(frm, "gcTotalParityDrives"), indicator(frm, "gcTotalDataDrives")})
                 Assert.Equal(8.4, indicator(frm, "gcMarketing"), 6)
                 Assert.Equal(4.20719, indicator(frm, "gcNetUsable"), 4)
                 Dim chart As Dundas.Charting.WinControl.Chart = Member(frm, "chartDriveAllocations")
                 Assert.Equal(22.0, chart.Series("Default").Points(2).YValues(0))
                 Dim tv As TreeView = Member(frm, "tvAdHocCapacityVisualizer")
                 Assert.Equal("Platform: FAS3140", CType(tv.Nodes(0).Tag, MyPortfolioDataRootNode).UserSelections.FindChildNodeByType("nodePlatform", False).Label)

                 Invoke(Member(frm, "gcKnobPctSnapShotReserve"), "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 45, 10, 0))
                 Assert.Equal(50D, CType(Member(frm, "nUpDnPctSnapShotReserve"), NumericUpDown).Value)
                 enterNumber(4)
                 CType(Member(frm, "clHotSpares"), Button).PerformClick()
                 enterNumber(10)
                 CType(Member(frm, "clDrivesPerRAIDGroup"), Button).PerformClick()
                 Assert.Equal({4.0, 6.0, 18.0}, {indicator(frm, "gcTotalHotSpares"), indicator(frm, "gcTotalParityDrives"), indicator(frm, "gcTotalDataDrives")})

                 Dim strReport As String = Nothing
                 Dialogs.Answers("Ad Hoc Capacity Visualizer: Report") = Sub(f)
                                                                             strReport = f.Controls.Find("tbNumbers", True)(0).Text
                                                                             f.DialogResult = DialogResult.Cancel
                                                                         End Sub
                 clickBar(frm, "bbPrint")
                 Assert.Contains("Data Disks: 18", strReport)

                 Dim strXml As String = Path.Combine(TempDir, "AdHoc.xml")
                 Dialogs.Answers("Export Ad Hoc Capacity Visualization to XML") = Sub(f)
                                                                                      f.Controls.OfType(Of ComboBox)().Single(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = strXml
                                                                                      f.Controls.OfType(Of Button)().Single(Function(b) b.Text = "Save").PerformClick()
                                                                                  End Sub
                 clickBar(frm, "bbExportToXML")
                 Assert.Equal("Platform: FAS3140", XDocument.Load(strXml).Descendants("MyPortfolioNode").First(Function(e) e.@type = "nodePlatform").@label)

                 Dialogs.Answer("Save to My Portfolio", DialogResult.OK)
                 clickBar(frm, "bbCopyToMyPortfolio")
                 Dim nForms As Integer = Application.OpenForms.OfType(Of frmAdHocCapacityVisualizer)().Count()
                 clickBar(frm, "bbClone")
                 Dim clone As frmAdHocCapacityVisualizer = Application.OpenForms.OfType(Of frmAdHocCapacityVisualizer)().Last()
                 Assert.Equal(nForms + 1, Application.OpenForms.OfType(Of frmAdHocCapacityVisualizer)().Count())
                 Assert.Equal(18.0, indicator(clone, "gcTotalDataDrives"))

                 CType(Member(frm, "nUpDnHotSpares"), NumericUpDown).Value = 3
                 clickBar(frm, "bbResetToOriginalValues")
                 Assert.Equal(strDefaultPlatform, CType(Member(frm, "cbPlatform"), ComboBox).Text)

                 Dim tvProjects As TreeView = Member(frmProjects.Instance, "tvProjects")
                 tvProjects.SelectedNode = tvProjects.Nodes.Cast(Of TreeNode).SelectMany(Function(n) n.Nodes.Cast(Of TreeNode)).Last(Function(n) n.Text = "Ad Hoc Capacity Visualizer")
                 ClickMenu(frmProjects.Instance, "btnOpen")
                 Dim reopened As frmAdHocCapacityVisualizer = Application.OpenForms.OfType(Of frmAdHocCapacityVisualizer)().Last()
                 Assert.Equal({"FAS3140", "4", "10"}, {CType(Member(reopened, "cbPlatform"), ComboBox).Text, CType(Member(reopened, "nUpDnHotSpares"), NumericUpDown).Text, CType(Member(reopened, "nUpDnDrivesPerRAIDGroup"), NumericUpDown).Text})
                 Assert.Equal(indicator(clone, "gcNetUsable"), indicator(reopened, "gcNetUsable"))
             End Sub)
    End Sub

    ''' <summary>
    ''' RAID-DP groups of 2 TB SATA drives: ONTAP 8.x allows 30 TB of data per group (18 drives, capped
    ''' at SATA's 16) and defaults to 12; ONTAP 7.3 allows 16 TB (9 drives, 11 with parity).
    ''' </summary>
    <Fact>
    Public Sub RaidGroupSizeFollowsTheOntapVersionAndDrive()
        OnUi(Sub()
                 Dim frm As frmAdHocCapacityVisualizer = Open()
                 Dim nud As NumericUpDown = Member(frm, "nUpDnDrivesPerRAIDGroup")
                 pick(frm, "cbOperatingSystem", "ONTAP 8.1")
                 pick(frm, "cbPlatform", "FAS3140")
                 pick(frm, "cbDriveType", "X302A (2000GB SATA, 7k)")
                 pick(frm, "cbRAIDType", "RAID-4")
                 pick(frm, "cbRAIDType", "RAID-DP")
                 Assert.Equal({12D, 16D}, {nud.Value, nud.Maximum})
                 pick(frm, "cbOperatingSystem", "ONTAP 7.3.1")
                 pick(frm, "cbRAIDType", "RAID-4")
                 pick(frm, "cbRAIDType", "RAID-DP")
                 Assert.Equal({11D, 11D}, {nud.Value, nud.Maximum})
             End Sub)
    End Sub

    ''' <summary>
    ''' SyncMirror is offered once more than one shelf fits; shelves then come in pairs and each half
    ''' of the drives mirrors the other: 4 DS14 shelves give 28 drives on each side, sized as 28.
    ''' </summary>
    <Fact>
    Public Sub SyncMirrorSplitsTheDrivesIntoMirroredHalves()
        OnUi(Sub()
                 Dim frm As frmAdHocCapacityVisualizer = Open()
                 PickTwoShelves(frm)
                 pick(frm, "cbRAIDType", "RAID-DP + RAID-1 (SyncMirror)")
                 Dim cbQty As ComboBox = Member(frm, "cbQtyShelves")
                 Assert.Equal({"2", "4", "6"}, cbQty.Items.Cast(Of Object)().Take(3).Select(Function(o) o.ToString()))
                 pick(frm, "cbQtyShelves", "4")
                 Assert.Equal({28.0, 28.0, 28.0}, {indicator(frm, "gcTotalDrives"), indicator(frm, "gcTotalMirrorDrives"), indicator(frm, "gcSubTotalDrives")})
                 Assert.True(CType(Member(frm, "gcTotalMirrorDrives"), Control).Visible)
             End Sub)
    End Sub

    ''' <summary>
    ''' A drive type's own limit bounds the shelves: the FAS3140 takes 420 drives but only 96 100 GB
    ''' SSDs, so at most 4 DS4243 shelves of 24 are offered.
    ''' </summary>
    <Fact>
    Public Sub DriveTypeLimitBoundsTheShelfCount()
        OnUi(Sub()
                 Dim frm As frmAdHocCapacityVisualizer = Open()
                 pick(frm, "cbOperatingSystem", "ONTAP 7.3.1")
                 pick(frm, "cbPlatform", "FAS3140")
                 pick(frm, "cbDriveType", "X441A (100GB SSD, 0k)")
                 Dim cbQty As ComboBox = Member(frm, "cbQtyShelves")
                 Assert.Equal("4", cbQty.Items(cbQty.Items.Count - 1).ToString())
             End Sub)
    End Sub

    ''' <summary>
    ''' The FAS2040's built-in shelf holds 12 more drives of the external drive's size: one DS4243 of
    ''' 24 gives 36 drives, in RAID-DP groups of 16 with 2 spares 6 parity and 28 data.
    ''' </summary>
    <Fact>
    Public Sub InternalDrivesOfAnEmbeddedPlatformCount()
        OnUi(Sub()
                 Dim frm As frmAdHocCapacityVisualizer = Open()
                 pick(frm, "cbOperatingSystem", "ONTAP 7.3.1")
                 pick(frm, "cbPlatform", "FAS2040")
                 pick(frm, "cbDriveType", "X291A (450GB SAS, 15k)")
                 Dim cbInternal As ComboBox = Member(frm, "cbInternalDriveType")
                 Assert.Equal(1, cbInternal.SelectedIndex)
                 Assert.Equal("12 disks", CType(Member(frm, "txtInternalCapacity"), Label).Text)
                 Assert.Equal("24 Disks (DS4243)", CType(Member(frm, "cbNumberOfDisksPerShelf"), ComboBox).Text)
                 pick(frm, "cbQtyShelves", "1")
                 Assert.Equal({36.0, 2.0, 6.0, 28.0}, {indicator(frm, "gcTotalDrives"), indicator(frm, "gcTotalHotSpares"), indicator(frm, "gcTotalParityDrives"), indicator(frm, "gcTotalDataDrives")})
             End Sub)
    End Sub

    ''' <summary>
    ''' Refusals: the Internal Disks tab of a platform without a built-in shelf goes back to External
    ''' Disks with a message; saved data naming a platform the catalogue lacks reopens with a warning.
    ''' </summary>
    <Fact>
    Public Sub UnavailableChoicesAreRefusedWithAMessage()
        OnUi(Sub()
                 Dim frm As frmAdHocCapacityVisualizer = Open()
                 PickTwoShelves(frm)
                 Dim tc As TabControl = Member(frm, "tcDisksPerShelf")
                 tc.SelectedIndex = 1
                 Assert.Equal(0, tc.SelectedIndex)
                 Assert.Equal("Tab is disabled", Dialogs.Seen.Last())

                 Dim data As MyPortfolioDataRootNode = MyPortfolioNodeFactory.Instance.cloneNode(CType(Member(frm, "tvAdHocCapacityVisualizer"), TreeView).Nodes(0).Tag)
                 data.UserSelections.FindChildNodeByType("nodePlatform", False).TextData = "FAS9999"
                 Dim plugin As SynergyPlugin = SynergyPluginManager.findPlugin("com.galdalor.sepo.synergy.AdHocCapacityVisualizerPlugin")
                 plugin.openNewForm(data, Nothing)
                 Assert.Contains("Problem restoring from My Portfolio", Dialogs.Seen)
             End Sub)
    End Sub

End Class
