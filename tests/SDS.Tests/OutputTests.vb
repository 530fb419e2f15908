' Loads each output plug-in from the plug-in folder through OutputPlugin, runs it on a design from
' NewProject, and reads back what it wrote under the output folder: per-controller command files,
' switch configuration and zoning, an XML drawing and a questionnaire workbook. Dialogs a run
' opens are answered by title through the host's Answers table, and any other dialog is cancelled.
' Each successful run's metric, a code then project/customer, is looked for in Metrics. Finally
' blocks put back any setting or flag a scenario changes, because all tests share them.
Imports System.Xml.Linq
Imports Xunit

''' <summary>Jobs 4 to 8: the output plug-ins, found in the plug-in folder, run on a design.</summary>
Public Class OutputTests

    <Fact>
    Public Sub CliOutputWritesTheControllersCommands()
        OnUi(Sub()
                 ' Each test uses its own project name, so every run writes into a folder of its
                 ' own.
                 Dim proj As SDSProject = NewProject("Acme", "CLI")
                 ' A second volume, added after vol1 but before it by name.
                 NASAW_Utils.Create_Flexvol(proj.FilerDS, "filer1", "avol", "aggr1", 200, "GB", 0, "0 0 0", False, False, 0, False, False, "unix", False, "Manual")
                 ' Writes one hostname_cmds.txt per controller under customer/project/CLI in the
                 ' output folder.
                 OutputPlugin("CLI Output").Run(proj)
                 Dim strFile As String = OutputDir("Acme", "CLI", "CLI", "filer1_cmds.txt")
                 Dim lines As String() = File.ReadAllLines(strFile)
                 ' Kept as a function so the file is read again after the sorted run below.
                 Dim volumes = Function() File.ReadAllLines(strFile).Where(Function(l) l.StartsWith("vol create")).ToArray()
                 ' The line is compared whole, double spaces included; the 14 disks, raid size 14
                 ' and RAID-DP come from aggr1 in the design.
                 Assert.Contains("aggr create aggr1  -T FCAL -r 14 -t raid_dp  -R 15000 14@418", lines)
                 ' Unsorted, volumes follow the order they were added: vol1 from the design, then
                 ' avol.
                 Assert.Equal({"vol create vol1 aggr1 500g", "vol create avol aggr1 200g"}, volumes())
                 Assert.Contains("qtree security /vol/vol1 unix", lines)
                 Assert.Contains("lun create -s 100g -t windows /vol/vol1/lun1", lines)
                 Assert.Contains("lun map /vol/vol1/lun1 ig_host1 0", lines)
                 ' filer2 has no volume, so its file has no vol create line.
                 Assert.DoesNotContain(File.ReadAllLines(OutputDir("Acme", "CLI", "CLI", "filer2_cmds.txt")), Function(l) l.StartsWith("vol create"))
                 ' The CLI run's metric is code 2 followed by project/customer.
                 Assert.Contains("2 CLI/Acme", Owner.Metrics)
                 ' With OptionSortCLIOutput the commands come sorted by name.
                 SDS_Globals.ASPEN_Settings("OptionSortCLIOutput") = True
                 ' All tests share this setting, so Finally turns it off even if the run fails.
                 Try
                     OutputPlugin("CLI Output").Run(proj)
                 Finally
                     SDS_Globals.ASPEN_Settings("OptionSortCLIOutput") = False
                 End Try
                 ' Sorted by name, avol now comes before vol1.
                 Assert.Equal({"vol create avol aggr1 200g", "vol create vol1 aggr1 500g"}, volumes())
             End Sub)
    End Sub

    <Fact>
    Public Sub CliOutputGrowsARootAggregateLaidOutByRaidGroup()
        OnUi(Sub()
                 Dim proj As SDSProject = NewProject("Acme", "CLIRoot")
                 ' aggr1 is filer1's root aggregate, laid out by raid group: it exists, so its new disks
                 ' (less the three it has) are added, not created.
                 proj.FilerDS.Aggregate(0).RootAggr = True
                 proj.FilerDS.Aggregate(0).AdvRGLayout = True
                 OutputPlugin("CLI Output").Run(proj)
                 Dim lines As String() = File.ReadAllLines(OutputDir("Acme", "CLIRoot", "CLI", "filer1_cmds.txt"))
                 Assert.DoesNotContain(lines, Function(l) l.StartsWith("aggr create"))
                 Assert.Contains("aggr add aggr1  -T FCAL -r 14 -t raid_dp  -R 15000 11@418", lines)
             End Sub)
    End Sub

    <Fact>
    Public Sub CliOutputAddsARaidGroupOfOtherDisksAtTheSameRaidSize()
        OnUi(Sub()
                 Dim proj As SDSProject = NewProject("Acme", "CLIMixed")
                 Dim ds As FilerDataSet = proj.FilerDS
                 ' aggr1, laid out by raid group, gets a second group of raid size 14 with 10 larger disks.
                 ds.Aggregate(0).AdvRGLayout = True
                 ' Adds a second RAID group row with raid size 14 and 10 disks of a different type
                 ' from the first group's.
                 ds.RaidGroupDisks.AddRaidGroupDisksRow(ds.RaidGroup.AddRaidGroupRow(ds.Aggregate(0), 14, 560, False), "600SAS15K", 10)
                 OutputPlugin("CLI Output").Run(proj)
                 Dim lines As String() = File.ReadAllLines(OutputDir("Acme", "CLIMixed", "CLI", "filer1_cmds.txt"))
                 ' Only the aggr lines are compared, in file order: a create with the first group,
                 ' the raidsize option, then an add of the 10 other disks without the create's
                 ' options.
                 Assert.Equal({"aggr create aggr1  -T FCAL -r 14 -t raid_dp  -R 15000 14@418", "aggr options aggr1 raidsize 14", "aggr add aggr1 10@560"}, lines.Where(Function(l) l.StartsWith("aggr ")))
             End Sub)
    End Sub

    <Fact>
    Public Sub CliOutputTurnsCreateUcodeOnForAVolumeWithALun()
        OnUi(Sub()
                 Dim proj As SDSProject = NewProject("Acme", "CLIUcode")
                 OutputPlugin("CLI Output").Run(proj)
                 ' vol1 holds lun1.
                 Assert.Contains("vol options vol1 create_ucode on", File.ReadAllLines(OutputDir("Acme", "CLIUcode", "CLI", "filer1_cmds.txt")))
             End Sub)
    End Sub

    <Fact>
    Public Sub CliOutputConfiguresADrVfilerOnlyOnItsController()
        OnUi(Sub()
                 Dim proj As SDSProject = NewProject("Acme", "CLIDR")
                 Dim ds As FilerDataSet = proj.FilerDS
                 ' vf1 lives on filer1, in its default IP space, rooted at vol1, with rsh off.
                 Dim vf1 As FilerDataSet.MultiStoreRow = ds.MultiStore.NewMultiStoreRow()
                 vf1.FilerID = ds.Filer(0).FilerID : vf1.Name = "vf1" : vf1.IPSpaceID = proj.helper.GetDefaultIPSpaceID(vf1.FilerID)
                 vf1.IPAddress = "10.0.0.5" : vf1.RootStorageUnitID = ds.FlexVol(0).FlexVolID : vf1.protoRSH = False
                 ds.MultiStore.AddMultiStoreRow(vf1)
                 ' Its DR copy on filer2.
                 proj.helper.CreateDRVfiler(vf1, ds.Filer(1).FilerID, Nothing, "vf1")
                 OutputPlugin("CLI Output").Run(proj)
                 ' Gathers the lines starting with vfiler from one controller's command file;
                 ' trailing spaces count in the comparisons.
                 Dim vfilerLines = Function(strHost As String) File.ReadAllLines(OutputDir("Acme", "CLIDR", "CLI", strHost & "_cmds.txt")).Where(Function(l) l.StartsWith("vfiler")).ToArray()
                 ' filer1 creates vf1, adds to it and allows its protocols; protoRSH False becomes
                 ' the only disallow line.
                 Assert.Equal({"vfiler create vf1 -n -s default-ipspace -i 10.0.0.5 /vol/vol1", "vfiler add vf1 ", "vfiler allow vf1 proto=cifs proto=ftp proto=http proto=iscsi proto=nfs ", "vfiler disallow vf1 proto=rsh "}, vfilerLines("filer1"))
                 ' filer2 gets just the DR configure line, with no create of its own.
                 Assert.Equal({"vfiler dr configure vf1@filer2"}, vfilerLines("filer2"))
             End Sub)
    End Sub

    <Fact>
    Public Sub CliOutputConfiguresACiscoSwitch()
        OnUi(Sub()
                 Dim proj As SDSProject = NewProject("Acme", "CLISan")
                 Dim ds As FilerDataSet = proj.FilerDS
                 ' The switch row starts with no ports; the two helper calls create ports 1 and 2.
                 Dim sw As FilerDataSet.FCSwitchRow = ds.FCSwitch.AddFCSwitchRow("mds1", "", "MDS 9124", "Cisco", "1", 20)
                 proj.helper.CreateSwitchPort("1", sw.SwitchID)
                 proj.helper.CreateSwitchPort("2", sw.SwitchID)
                 ' Port 1 in VSAN 10 holds host1's HBA, zoned in z1; port 2 is in VSAN 20.
                 Dim ports As FilerDataSet.FCSwitchPortRow() = ds.FCSwitchPort.Select("SwitchID = " & sw.SwitchID)
                 ' ports(0) is expected to be port 1 and ports(1) port 2, as the fc1/1 and fc1/2
                 ' lines below show.
                 ports(0).VSAN = 10 : ports(0).ConnectedItemType = SDS_Globals.NodeType.HBA : ports(0).ConnectedItemID = ds.HBA(0).HBA_ID
                 ports(1).VSAN = 20
                 ' z1's only member is the HBA cabled to the VSAN 10 port.
                 ds.ZoneMember.AddZoneMemberRow(ds.Zone.AddZoneRow("z1", sw, Nothing), SDS_Globals.NodeType.HBA, ds.HBA(0).HBA_ID, False)
                 OutputPlugin("CLI Output").Run(proj)
                 ' Both VSANs get their interfaces inside one vsan database block.
                 Dim config As String() = File.ReadAllLines(OutputDir("Acme", "CLISan", "CLI", "mds1_switchconfig.txt"))
                 ' Starts at VSAN 10's interface line and takes four lines: VSAN 20 is declared
                 ' between the two interface lines, and one exit closes the block.
                 Assert.Equal({"vsan 10 interface fc1/1", "vsan 20", "vsan 20 interface fc1/2", "exit"}, config.SkipWhile(Function(l) l <> "vsan 10 interface fc1/1").Take(4))
                 ' The zone is declared in its member's VSAN.
                 Assert.Equal({"conf t", "zone name z1 vsan 10", "member fcalias SRV_host1_hba0", "exit", "end"}, File.ReadAllLines(OutputDir("Acme", "CLISan", "CLI", "mds1_zoning.txt")))
             End Sub)
    End Sub

    ''' <summary>
    ''' Lists one page's shapes as "master: text" in document order; Single fails the test if no
    ''' page, or more than one, has that name.
    ''' </summary>
    Private Shared Function Shapes(ByVal drawing As XDocument, ByVal strPage As String) As String()
        Return drawing.Root.Elements("Page").Single(Function(p) p.@name = strPage).Elements("Shape").Select(Function(s) s.@master & ": " & s.<Text>.Value).ToArray()
    End Function

    <Fact>
    Public Sub VisioOutputDrawsTheCabinetView()
        OnUi(Sub()
                 Dim proj As SDSProject = NewProject("Acme", "Visio")
                 ' The file this writes is XML, which XDocument.Load needs.
                 OutputPlugin("Visio Output").Run(proj)
                 Dim drawing As XDocument = XDocument.Load(OutputDir("Acme", "Visio", "Visio", "Acme_Visio.vsd"))
                 ' Without the advanced flag, only the cabinet view page is drawn.
                 Assert.Equal({"Cabinet View"}, drawing.Root.Elements("Page").Select(Function(p) p.@name))
                 ' Four shapes in drawing order: title, cabinet, one shape for both controllers,
                 ' and the shelf.
                 Assert.Equal({"Small Title min margin: ", "42U Cabinet: Cabinet 1", "FAS3140: Hostname: filer1/filer2", "DS4243: Disk Type:"}, Shapes(drawing, "Cabinet View"))
                 ' The shelf is glued into cabinet slot 10.
                 Assert.Equal("2:7,24,0", drawing...<Shape>.Single(Function(s) s.@master = "DS4243").<Cell>.Single(Function(c) c.@name = "BeginX").@gluedTo)
                 ' The basic drawing run logs code 6.
                 Assert.Contains("6 Visio/Acme", Owner.Metrics)
             End Sub)
    End Sub

    <Fact>
    Public Sub VisioOutputThatCannotSaveLogsNoRun()
        OnUi(Sub()
                 Dim proj As SDSProject = NewProject("Acme", "VisioUnsaved")
                 ' A folder holds the drawing's name, so the drawing cannot be saved.
                 Directory.CreateDirectory(OutputDir("Acme", "VisioUnsaved", "Visio", "Acme_VisioUnsaved.vsd"))
                 ' Only dialog texts from this run are searched.
                 Dim nSaid As Integer = Said.Count
                 OutputPlugin("Visio Output").Run(proj)
                 ' When the save fails, neither the completion message nor the metric appears.
                 Assert.DoesNotContain(Said.Skip(nSaid), Function(m) m.StartsWith("Visio Completed"))
                 Assert.DoesNotContain("6 VisioUnsaved/Acme", Owner.Metrics)
             End Sub)
    End Sub

    <Fact>
    Public Sub AdvancedVisioOutputAddsRearAndLogicalViews()
        OnUi(Sub()
                 ' All tests share this flag; the Finally below turns it off again.
                 SDS_Globals.Feature_Advanced = True
                 ' Answers OK on the options dialog; without this entry the host would cancel it.
                 Answers("Visio Output Options") = Sub(f) f.DialogResult = DialogResult.OK
                 Try
                     Dim proj As SDSProject = NewProject("Acme", "VisioAdv")
                     OutputPlugin("Visio Output").Run(proj)
                     Dim drawing As XDocument = XDocument.Load(OutputDir("Acme", "VisioAdv", "Visio", "Acme_VisioAdv.vsd"))
                     ' After the cabinet view come the cabling page for the storage system and one
                     ' logical page per controller.
                     Assert.Equal({"Cabinet View", "Cabling Diagram for cluster1", "filer1 Logical", "filer2 Logical"}, drawing.Root.Elements("Page").Select(Function(p) p.@name))
                     ' The cabling page draws the shelf, with its ID of 10, among its shapes.
                     Assert.Contains(Shapes(drawing, "Cabling Diagram for cluster1"), Function(s) s.StartsWith("DS4243 SAS empty: ") AndAlso s.Contains("Shelf ID: 10"))
                     ' Skip(1) drops the page's first shape; then come aggr1, vol1 and lun1, each
                     ' a rectangle labelled with its figures from the design.
                     Assert.Equal({"Rectangle: aggr1 (14 x 450SAS15K, RAID-DP)", "Rectangle: vol1 (500 GB)", "Rectangle: lun1 (100 GB)"}, Shapes(drawing, "filer1 Logical").Skip(1))
                     ' The advanced run logs code 1 instead of 6.
                     Assert.Contains("1 VisioAdv/Acme", Owner.Metrics)
                 Finally
                     SDS_Globals.Feature_Advanced = False
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub QuestionnaireIsGeneratedImportedAndEdited()
        OnUi(Sub()
                 Dim proj As SDSProject = NewProject("Acme", "RDS")
                 ' The generated and the imported questionnaire share this path.
                 Dim strFile As String = OutputDir("Acme", "RDS", "RDS_Questionnaire", "Acme_RDS_Questionnaire.xls")
                 ' Holds the workbook as it was read back inside the start window, for the checks
                 ' after the run.
                 Dim generated As NPOI.SS.UserModel.IWorkbook = Nothing
                 ' Generate: without the SAN module's iSCSI option and without the SQL backup module.
                 Answers("RDS+ Questionnaire Options") = Sub(f)
                                                             ' The checkbox is found by name anywhere in the
                                                             ' dialog; Single fails if the name is missing or
                                                             ' repeated.
                                                             CType(All(f).Single(Function(c) c.Name = "ModuleOption_Checkbox_SAN_iSCSI"), CheckBox).Checked = False
                                                             CType(All(f).Single(Function(c) c.Name = "RDSModule_Checkbox_SQL_BackupVTL"), CheckBox).Checked = False
                                                             f.DialogResult = DialogResult.OK
                                                         End Sub
                 ' Import: the completed file is chosen in the file dialog.
                 Answers("Import Completed RDS Questionnaire") = Sub(f)
                                                                     ' The file name box is the combo box whose text is
                                                                     ' still empty.
                                                                     All(f).OfType(Of ComboBox)().Single(Function(c) c.Text = "").Text = strFile
                                                                     All(f).OfType(Of Button)().Single(Function(b) b.Text = "Open").PerformClick()
                                                                 End Sub
                 ' Edit: the site name's answer is changed in the grid.
                 Answers("Edit Questionnaire Values") = Sub(f)
                                                            Dim grid As DataGridView = All(f).OfType(Of DataGridView)().Single()
                                                            ' Finds the answer row by its Tag cell.
                                                            Dim row As DataGridViewRow = grid.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells("Tag").Value) = "_Site_Name")
                                                            grid.CurrentCell = row.Cells("Value")
                                                            ' The change goes through the editing control, as
                                                            ' typing would, rather than by setting the cell's
                                                            ' value.
                                                            grid.BeginEdit(True)
                                                            grid.EditingControl.Text = "Branch site"
                                                            grid.EndEdit()
                                                            f.DialogResult = DialogResult.OK
                                                        End Sub
                 ' The start window's buttons open dialogs of their own, which the dialog timer answers once this returns.
                 Answers("RDS+ Start") = Sub(f) f.BeginInvoke(Sub()
                                                                  ' Called again because this is a new posted call,
                                                                  ' and the program's folder is set per call.
                                                                  InProgramFolder()
                                                                  Dim click = Sub(strButton As String) CType(All(f).Single(Function(c) c.Name = strButton), Button).PerformClick()
                                                                  ' Button1 generates the questionnaire, through the
                                                                  ' options dialog answered above, before the file is
                                                                  ' read.
                                                                  click("Button1")
                                                                  Using s As New FileStream(strFile, FileMode.Open, FileAccess.Read)
                                                                      generated = NPOI.SS.UserModel.WorkbookFactory.Create(s)
                                                                  End Using
                                                                  ' The answers go in C3 of two sheets; the file is
                                                                  ' then written over so the import reads them.
                                                                  generated.GetSheet("Site Info").GetRow(2).CreateCell(2).SetCellValue("Main site")
                                                                  generated.GetSheet("SAN").GetRow(2).CreateCell(2).SetCellValue("12")
                                                                  Using s As New FileStream(strFile, FileMode.Create)
                                                                      generated.Write(s, False)
                                                                  End Using
                                                                  ' Then the file is imported through the file dialog,
                                                                  ' and the values are edited in the grid.
                                                                  click("Button2")
                                                                  click("Button3")
                                                                  ' Closes the start window with OK once all three
                                                                  ' steps are done.
                                                                  f.DialogResult = DialogResult.OK
                                                              End Sub)
                 OutputPlugin("RDS+ Questionnaire").Run(proj)

                 ' The generated questionnaire: the unchosen module's sheet is hidden, and so are the tag
                 ' column and every row tagged with the unchosen option ("iSCSI", "FCP+iSCSI"); "FCP" stays.
                 Assert.True(generated.IsSheetHidden(generated.GetSheetIndex("SQL_BackupVTL")))
                 ' The SAN module stays chosen, so its sheet stays visible.
                 Assert.False(generated.IsSheetHidden(generated.GetSheetIndex("SAN")))
                 Dim san As NPOI.SS.UserModel.ISheet = generated.GetSheet("SAN")
                 ' On the SAN sheet, row 3 stays visible while rows 4 and 5 have zero height.
                 Assert.Equal({False, True, True}, {san.GetRow(2).ZeroHeight, san.GetRow(3).ZeroHeight, san.GetRow(4).ZeroHeight})
                 ' Column A holds the tags.
                 Assert.True(san.IsColumnHidden(0))
                 ' Imported answers, the site name then edited.
                 Dim imported As Dictionary(Of String, String) = proj.FilerDS.RDS_Questionaire.ToDictionary(Function(r) r.Tag, Function(r) If(r.IsValueNull, Nothing, r.Value))
                 ' The grid edit replaces the imported Main site.
                 Assert.Equal("Branch site", imported("_Site_Name"))
                 ' The 12 typed into C3 on the SAN sheet arrives under its tag.
                 Assert.Equal("12", imported("_SAN_FCHosts"))
                 Assert.Contains("4 RDS/Acme", Owner.Metrics)
             End Sub)
    End Sub

    <Fact>
    Public Sub QuestionnaireImportTakesATableNamedWithOneUnderscore()
        OnUi(Sub()
                 Dim proj As SDSProject = NewProject("Acme", "RDSNotes")
                 ' A hand-made completed questionnaire rather than a generated one.
                 Dim strFile As String = Path.Combine(TempDir, "RDSNotes.xls")
                 ' A completed questionnaire: a two-cell range "_Notes" before the site name's cell.
                 Dim book As New NPOI.HSSF.UserModel.HSSFWorkbook()
                 book.CreateSheet("Site Info").CreateRow(2).CreateCell(2).SetCellValue("Main site")
                 ' This name is defined before _Site_Name and overlaps its cell C3, so the import
                 ' meets the two-cell range first.
                 With book.CreateName() : .NameName = "_Notes" : .RefersToFormula = "'Site Info'!$C$3:$C$4" : End With
                 With book.CreateName() : .NameName = "_Site_Name" : .RefersToFormula = "'Site Info'!$C$3" : End With
                 Using s As New FileStream(strFile, FileMode.Create)
                     book.Write(s, False)
                 End Using
                 ' The click runs in a call posted later, outside OnUi's own catch, so its
                 ' exception is kept here.
                 Dim err As Exception = Nothing
                 Answers("Import Completed RDS Questionnaire") = Sub(f)
                                                                     All(f).OfType(Of ComboBox)().Single(Function(c) c.Text = "").Text = strFile
                                                                     All(f).OfType(Of Button)().Single(Function(b) b.Text = "Open").PerformClick()
                                                                 End Sub
                 Answers("RDS+ Start") = Sub(f) f.BeginInvoke(Sub()
                                                                  Try
                                                                      CType(All(f).Single(Function(c) c.Name = "Button2"), Button).PerformClick()
                                                                  Catch ex As Exception
                                                                      err = ex
                                                                  End Try
                                                                  ' Closes the start window even when the click
                                                                  ' failed.
                                                                  f.DialogResult = DialogResult.OK
                                                              End Sub)
                 OutputPlugin("RDS+ Questionnaire").Run(proj)

                 ' A two-cell name must not make the import throw.
                 Assert.Null(err)
                 ' The site name is read from C3 even though the overlapping range was defined
                 ' first.
                 Assert.Equal("Main site", proj.FilerDS.RDS_Questionaire.Single(Function(r) r.Tag = "_Site_Name").Value)
             End Sub)
    End Sub

End Class
