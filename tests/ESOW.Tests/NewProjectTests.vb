' Drives the eSOW main form tab by tab as a user would: General Information, Project Details,
' Notes, Scope, Exceptions and Financials. It then checks each entry in the XML that Saved gets
' from SaveTabData, in the exported files and in the user's libraries. Each UI test runs inside
' OnUi, opens a new MainForm through OpenEsow, reaches private controls by name with Find and
' Member, and closes the form at the end. Handlers that cannot be clicked are called by name
' through Invoke. SavedExpenseKeepsItsTotal calls FinancialsManager with no form at all.
Imports System.Data
Imports GaldaLor.eSOW
Imports GaldaLor.eSOW.Schema
Imports Xunit

''' <summary>
''' Job 2: a new project filled in tab by tab, each tab's entries reaching the saved project.
''' </summary>
Public Class NewProjectTests

    <Fact>
    Public Sub GeneralInformationKeepsCustomerProjectSalesTeamAndContacts()
        OnUi(Sub()
                 Dim frm As MainForm = OpenEsow()
                 Find(Of TextBox)(frm, "txtCompanyName").Text = "Acme Storage"
                 Find(Of TextBox)(frm, "txtCity").Text = "Harbor City"
                 Find(Of TextBox)(frm, "txtProjectName").Text = "Array refresh"
                 ' Project type index 1 is saved as typeOfProject "2", one above the index.
                 Find(Of ComboBox)(frm, "cmbProjectType").SelectedIndex = 1
                 Find(Of ComboBox)(frm, "cmbGeo").SelectedIndex = 0
                 Dim area As ComboBox = Find(Of ComboBox)(frm, "cmbArea")
                 ' Picking geo index 0 refills the area list, which must then hold exactly one
                 ' row, North America.
                 Assert.Equal({"North America"}, area.Items.Cast(Of DataRowView)().Select(Function(r) r("location")))
                 area.SelectedIndex = 0
                 Find(Of ComboBox)(frm, "cmbRegion").SelectedIndex = 1
                 Dim contacts As DataGridView = Find(Of DataGridView)(frm, "dgUserInfo")
                 Dim lead As DataGridViewRow = contacts.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("Contact Type").Value) = "Project Lead")
                 lead.Cells("Name").Value = "Dana Reyes"
                 lead.Cells("Email").Value = "dana@acme.example"
                 Dim doc As Xml.XmlDocument = Saved(frm)
                 Assert.Equal("Acme Storage", doc.SelectSingleNode("//CustomerInfo/CompanyName").InnerText)
                 Assert.Equal("Harbor City", doc.SelectSingleNode("//CustomerInfo/City").InnerText)
                 Assert.Equal("2", doc.SelectSingleNode("//ProjectInfo/typeOfProject").InnerText)
                 ' Geo 0, area 0 and region 1 are saved as 1, 1 and 2, each one above its index.
                 ' District is never picked and is saved as "0".
                 Assert.Equal({"1", "1", "2", "0"}, {"Geo", "Area", "Region", "District"}.Select(Function(n) doc.SelectSingleNode("//SalesTeamInfo/" & n).InnerText))
                 Assert.Equal("dana@acme.example", doc.SelectSingleNode("//ContactInformation[ContactType='Project Lead']/Email").InnerText)
                 ' ProjectName carries the "Project Name:" caption, so stripping it leaves the
                 ' leading space.
                 Assert.Equal(" Array refresh", frm.ProjectName.Replace("Project Name:", ""))
                 ' The contact grid offers the staff directory's people (an internal user's, from the stand-in directory).
                 Dim directory As AutoPopulateUserControl = CType(Member(frm, "ucGeneralInfo"), UserControls.GeneralInfo).ucCustomerContact
                 ' The directory loads on its own thread. Join returns False after 20 seconds, so
                 ' a stalled load fails the test instead of hanging it.
                 Assert.True(directory.thrd.Join(20000))
                 Assert.Contains("Reyes, Dana", directory.dtChacheCed.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))))
                 ' The customer joins the user's list of companies, kept encrypted.
                 Dim strList As String = Library.Common.GetLocalPath & "XMLFiles/CompanyInfo.xml"
                 ' The plain file must not show the company, yet its decrypted text holds the
                 ' city, so the list is saved only in encrypted form.
                 Assert.DoesNotContain("Acme", File.ReadAllText(strList))
                 Assert.Contains("Harbor City", Library.EncryptDecrypt.DecryptFile(strList))
                 frm.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub ProjectDetailsTakeCountryTermsZoneSitesSolutionsAndSummaries()
        OnUi(Sub()
                 Dim frm As MainForm = OpenEsow()
                 ShowTab(frm, "tbPagePrjDet")
                 ' Picking the service recipient country also fills txtPurchaseOrder with that
                 ' country's entity and sets the terms saved as ApplicableTAndC.
                 Pick(Find(Of ComboBox)(frm, "ddServiceRecipientCountry"), "Sylvania")
                 Assert.Equal("Example Services GmbH", Find(Of TextBox)(frm, "txtPurchaseOrder").Text)
                 Pick(Find(Of ComboBox)(frm, "ddZone"), "Sylvania")
                 Dim sites As DataTable = CType(Find(Of Syncfusion.Windows.Forms.Grid.GridDataBoundGrid)(frm, "grdSiteOfProffServicePerformance").DataSource, DataTable)
                 ' Rows go straight into the bound table. The first column is left Nothing, and
                 ' the city is the third value, which the saved site element holds as its second
                 ' child.
                 sites.Rows.Add(Nothing, "Main data centre", "Lindenfeld", "Rack room 2")
                 Dim solutions As solutions.solutionDataTable = Find(Of Syncfusion.Windows.Forms.Grid.GridDataBoundGrid)(frm, "grdSolutionType").DataSource
                 ' Only the second solution is selected. It is saved with ID 2, and a primary of
                 ' "0" comes back as Primary "True", so the saved flag is not the cell text copied
                 ' over.
                 solutions(1).select = "True"
                 solutions(1).primary = "0"
                 solutions(1).percentage = "60"
                 Find(Of ControlLibrary.RichTextBox)(frm, "rtbExecutiveSummary").BodyHtml = "<p>Replace the arrays.</p>"
                 Dim doc As Xml.XmlDocument = Saved(frm)
                 Assert.Equal("2", doc.SelectSingleNode("//serviceOrderRequirements/Country").InnerText)
                 Assert.Equal("Sylvania service terms", doc.SelectSingleNode("//serviceOrderRequirements/ApplicableTAndC").InnerText)
                 Assert.Equal("2", doc.SelectSingleNode("//serviceOrderRequirements/Zone").InnerText)
                 Assert.Equal("Lindenfeld", doc.SelectSingleNode("//listSite/*/*[2]").InnerText)
                 Assert.Equal({"2", "True", "60"}, {"ID", "Primary", "Percentage"}.Select(Function(n) doc.SelectSingleNode("//consultingSolutionType/*/" & n).InnerText))
                 ' Contains, not Equal, because the saved summary is HTML around the sentence.
                 Assert.Contains("Replace the arrays.", doc.SelectSingleNode("//TextExecutiveSummary").InnerText)
                 frm.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub NotesAreKeptAndExported()
        OnUi(Sub()
                 Dim frm As MainForm = OpenEsow()
                 Find(Of TextBox)(frm, "txtProjectName").Text = "Notes project"
                 ShowTab(frm, "tbPagePrjNotes")
                 Dim notes As DataTable = CType(Find(Of Syncfusion.Windows.Forms.Grid.GridDataBoundGrid)(frm, "grdProjectDesc").DataSource, DataTable)
                 ' The details column is last. The saved project holds it under ProjectNotes as
                 ' project_details.
                 notes.Rows.Add(Nothing, "Risk", "Power", "Two feeds per rack")
                 Dim doc As Xml.XmlDocument = Saved(frm)
                 Assert.Equal("Two feeds per rack", doc.SelectSingleNode("//ProjectNotes//project_details").InnerText)
                 Dim strFile As String = Path.Combine(TempDir, "notes.xls")
                 ' The answer must be registered before the export runs, because the Save As
                 ' dialog blocks until it is answered.
                 AnswerSaveAs(strFile)
                 Invoke(Member(frm, "ucProjectNotes"), "lnkExport_LinkClicked", Nothing, Nothing)
                 Dim xls As New Xml.XmlDocument
                 ' The .xls is written as XML: it must load into an XmlDocument and carry both the
                 ' note and the project name.
                 xls.Load(strFile)
                 Assert.Contains("Two feeds per rack", xls.InnerText)
                 Assert.Contains("Notes project", xls.InnerText)
                 frm.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub ScopeTakesCatalogueAndAdHocItemsInOrderAndSumsThemUp()
        OnUi(Sub()
                 Dim frm As MainForm = OpenEsow()
                 ShowTab(frm, "tbPagePrjScope")
                 Dim scope As ProjectScope = Member(frm, "ucProjectScope")
                 Dim manager As Manager.ProjectScopeManager = CType(Member(frm, "_managerClass"), Manager.ManagerClass).Project_Scope_Manager
                 Dim tree As Syncfusion.Windows.Forms.Tools.TreeViewAdv = Find(Of Syncfusion.Windows.Forms.Tools.TreeViewAdv)(scope, "treeViewWbs")
                 ' The tree has the two service groups at the top. Tasks sit three levels down and
                 ' subtasks four levels down.
                 Assert.Equal({"Assessment", "Implementation"}, tree.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
                 ' A subtask, then a whole task (its two subtasks).
                 tree.Nodes(0).Nodes(0).Nodes(0).Nodes(0).Checked = True
                 ' Checking a task node takes in all of its subtasks, here Rack and cable and
                 ' Configure volumes, after the single subtask checked before.
                 tree.Nodes(1).Nodes(0).Nodes(0).Checked = True
                 ' scopeSubTasks keeps the order in which items were checked.
                 Assert.Equal({"Collect inventory", "Rack and cable", "Configure volumes"}, manager.scopeSubTasks.Select(Function(r) r.name))
                 ' An ad hoc subtask (6 hours, twice) kept in the user's library, and an ad hoc deliverable for it.
                 CType(Member(scope, "addAdhocSubTask"), ToolStripItem).PerformClick()
                 Find(Of TextBox)(scope, "txtName").Text = "Site survey"
                 Pick(Find(Of ComboBox)(scope, "cmbResourceType"), "ARC")
                 Find(Of TextBox)(scope, "txtConstantHours").Text = "6"
                 Find(Of TextBox)(scope, "txtMultiplier").Text = "2"
                 Find(Of CheckBox)(scope, "chkSaveInLib").Checked = True
                 Find(Of Button)(scope, "btnSave").PerformClick()
                 Dim survey As wbs.subtaskRow = manager.scopeSubTasks.Single(Function(r) r.name = "Site survey")
                 ' Total is constant hours times the multiplier: 6 x 2 = 12. Ad hoc subtasks go in
                 ' the ADHOC group, and resource type ARC is stored as "3".
                 Assert.Equal({"ADHOC", "12", "3"}, {survey.group, survey.total.ToString(), survey.resource_type})
                 CType(Member(scope, "addAdhocDeliverable"), ToolStripItem).PerformClick()
                 Find(Of TextBox)(scope, "txtDeliverableName").Text = "Survey notes"
                 Pick(Find(Of ComboBox)(scope, "cmbAdhocSubTask"), "Site survey")
                 Find(Of Button)(scope, "btnDelSave").PerformClick()
                 ' The deliverable is tied to the chosen ad hoc subtask through its subtask_id.
                 Assert.Equal(survey.id, manager.scopeDeliverables.Single(Function(r) r.name = "Survey notes").subtask_id)
                 ' Configure volumes moves above Rack and cable.
                 Dim grid As Syncfusion.Windows.Forms.Grid.Grouping.GridGroupingControl = Find(Of Syncfusion.Windows.Forms.Grid.Grouping.GridGroupingControl)(scope, "grdWbsTask")
                 Dim configure As Syncfusion.Grouping.Record = grid.Table.Records.Single(Function(r) CStr(r.GetValue("name")) = "Configure volumes")
                 ' upArrow acts on the grid's current, selected record, so both are set before the
                 ' click.
                 grid.Table.CurrentRecord = configure
                 configure.SetSelected(True)
                 CType(Member(scope, "upArrow"), ToolStripItem).PerformClick()
                 ' Moving up swaps the index values within the Install group only, so the two
                 ' items come back in the reverse of their checked order.
                 Assert.Equal({"Configure volumes", "Rack and cable"}, manager.scopeSubTasks.Where(Function(r) r.group = "Array Deployment: Install").OrderBy(Function(r) r.index).Select(Function(r) r.name))
                 ' The summary charts the hours per resource type and task group.
                 Dim tabs As TabControl = Find(Of TabControl)(scope, "tbProjectScope")
                 tabs.SelectedTab = Find(Of TabPage)(scope, "tabProjectSummary")
                 Dim chart As Syncfusion.Windows.Forms.Chart.ChartControl = Find(Of Syncfusion.Windows.Forms.Chart.ChartControl)(scope, "chartSubTasks")
                 Dim architect As Syncfusion.Windows.Forms.Chart.ChartSeries = chart.Series.Cast(Of Syncfusion.Windows.Forms.Chart.ChartSeries)().Single(Function(x) x.Name = "ARC")
                 ' The ARC series has one point per group: the survey's 12 hours under ADHOC, and
                 ' 12 architect hours from the two Install subtasks. Collect inventory adds
                 ' nothing to it.
                 Assert.Equal({"ADHOC 12", "Array Deployment: Install 12"}, architect.Points.Cast(Of Syncfusion.Windows.Forms.Chart.ChartPoint)().Select(Function(p) p.Category & " " & p.Y))
                 frm.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub ExceptionsComeFromTheLibraryOrAdHocAndAreDeletedAndExported()
        OnUi(Sub()
                 Dim frm As MainForm = OpenEsow()
                 Find(Of TextBox)(frm, "txtProjectName").Text = "Exceptions project"
                 ShowTab(frm, "tbPagePrjExcep")
                 Dim exceptions As UserControls.ucProjectExceptions = Member(frm, "ucProjectExceptions")
                 Dim grid As Syncfusion.Windows.Forms.Grid.GridDataBoundGrid = Find(Of Syncfusion.Windows.Forms.Grid.GridDataBoundGrid)(exceptions, "grdListOfExclusion")
                 ' Both General exclusions from the library.
                 AnswerWith(Library.Common.ProjectNameWithoutVersion & ":Select Category",
                            Sub(f)
                                Pick(Find(Of ComboBox)(f, "ddCategories"), "General")
                                For Each row As DataGridViewRow In Find(Of DataGridView)(f, "grdRecords").Rows
                                    row.Cells("Select").Value = True
                                Next
                                Find(Of Button)(f, "btnAdd").PerformClick()
                            End Sub)
                 ' The Select Category answer is registered first because this click opens that
                 ' dialog modally. The same holds for the two dialogs that follow.
                 CType(Member(exceptions, "tolstripAddRecord"), ToolStripItem).PerformClick()
                 ' An ad hoc one, which joins the user's ad hoc library.
                 AnswerWith("Add Ad Hoc Exclusion", Sub(f)
                                                        Find(Of ComboBox)(f, "cmbCategory").Text = "Site"
                                                        Find(Of TextBox)(f, "txtText").Text = "Cabling is done by the customer."
                                                        Find(Of Button)(f, "btnOK").PerformClick()
                                                    End Sub)
                 CType(Member(exceptions, "tolStripAddAdHocExclusion"), ToolStripItem).PerformClick()
                 Dim list As DataTable = grid.DataSource
                 ' The two library exclusions come in their catalogue order, followed by the ad
                 ' hoc one.
                 Assert.Equal({"Work outside business hours is not included.", "Hardware purchase is not included.", "Cabling is done by the customer."},
                              list.Rows.Cast(Of DataRow)().Select(Function(r) Convert.ToString(r("Exclusion Details"))))
                 ' The first one leaves the project.
                 grid.CurrentCell.MoveTo(1, 1)
                 CType(Member(exceptions, "tolStripBtnDelete"), ToolStripItem).PerformClick()
                 Dim doc As Xml.XmlDocument = Saved(frm)
                 Assert.Equal(2, doc.SelectNodes("//listOfExclusions/*").Count)
                 ' Export to a workbook.
                 Dim strFile As String = Path.Combine(TempDir, "exceptions.xls")
                 AnswerSaveAs(strFile)
                 Invoke(exceptions, "lnkExport_LinkClicked", Nothing, Nothing)
                 ' The workbook is text, so the exclusion can be found in it without a spreadsheet
                 ' reader.
                 Assert.Contains("Cabling is done by the customer.", File.ReadAllText(strFile))
                 ' The ad hoc exclusion leaves the user's library.
                 Dim manager As Manager.ExclusionInclusionManager = Member(exceptions, "manager")
                 ' Removing exclusions from the project leaves the ad hoc library as it was,
                 ' holding the one exclusion added.
                 Assert.Single(manager.GetAdHocExclusionData())
                 AnswerWith(Library.Common.ProjectNameWithoutVersion & ":Delete Adhoc Exclusion",
                            Sub(f)
                                Find(Of DataGridView)(f, "dgAdHocGrid").Rows(0).Cells("Select").Value = True
                                Find(Of Button)(f, "btnDelete").PerformClick()
                                ' The delete dialog stays open after btnDelete, so it is closed
                                ' here to let the click return.
                                f.Close()
                            End Sub)
                 CType(Member(exceptions, "toolStripBtnAdhocDelete"), ToolStripItem).PerformClick()
                 Assert.Empty(manager.GetAdHocExclusionData())
                 frm.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub FinancialsPriceLabourExpensesRiskAndDiscount()
        OnUi(Sub()
                 Dim frm As MainForm = OpenEsow()
                 ' Labour costs by the sales geo, rates by the zone.
                 Find(Of ComboBox)(frm, "cmbGeo").SelectedIndex = 0
                 ShowTab(frm, "tbPagePrjDet")
                 Pick(Find(Of ComboBox)(frm, "ddZone"), "Sylvania")
                 ' Rack and cable, Configure volumes: 12 hours of a consultant and 12 of an architect.
                 ShowTab(frm, "tbPagePrjScope")
                 ' Checking the Install task adds Rack and cable and Configure volumes, the 12
                 ' consultant and 12 architect hours priced below.
                 Find(Of Syncfusion.Windows.Forms.Tools.TreeViewAdv)(frm, "treeViewWbs").Nodes(1).Nodes(0).Nodes(0).Checked = True
                 ShowTab(frm, "tbPageFinance")
                 Dim fin As UserControls.Financials = Member(frm, "ucFinancial")
                 Find(Of CheckBox)(fin, "chkEnableRiskMitigation").Checked = True
                 Find(Of TextBox)(fin, "txtCostTravelExpDelCost").Text = "200"
                 Find(Of TextBox)(fin, "txtRiskTravelExpDelCost").Text = "50"
                 Find(Of TextBox)(fin, "txtTravelExpenseListPrice").Text = "20"
                 Dim expenses As Syncfusion.Windows.Forms.Grid.GridDataBoundGrid = Find(Of Syncfusion.Windows.Forms.Grid.GridDataBoundGrid)(fin, "grdExpense")
                 CType(expenses.DataSource, DataTable).Rows.Add(Nothing, "2", "Hardware", "Rails", "Vendor", "Mounting", "40")
                 expenses.CurrentCell.MoveTo(1, 6)
                 ' Adding the row does not raise the cell-change event, so the handler is called
                 ' by name to bring the expense into the totals.
                 Invoke(fin, "grdExpense_CurrentCellChanged", Nothing, Nothing)
                 Find(Of TextBox)(fin, "txtAntSalesDiscount").Text = "10"
                 ' Cost 12 x 90 + 12 x 130 + 200 + 50 + 40; price 12 x 140 + 12 x 200 + 250 / 80 % + 40, less 10 %.
                 Assert.Equal({"2,640", "290", "2,930", "4,080", "312", "4,432", "3,989", "1,059"},
                              {"lblTotalLaborCost", "lblSubTotalOtherLaborCostDisp", "lblTotalDeliveryCost", "lblTotalLaborListPrice", "lblTravelExpenseListPriceDisp", "lblTotalQuoteListPriceDisp", "lblAntNetQuotePriceAmount", "lblAntNetQuoteMarginAmount"}.Select(Function(n) Find(Of Label)(fin, n).Text))
                 ' The main form's captions repeat the Financials totals with their "Cost:" and
                 ' "Estimate:" prefixes.
                 Assert.Equal("Cost: 2,930", frm.ProjectCost)
                 Assert.Equal("Estimate: 3,989", frm.ProjectEstimatePrice)
                 Dim doc As Xml.XmlDocument = Saved(frm)
                 ' Saved figures keep the en-US thousands separator that OpenEsow's culture gives
                 ' them.
                 Assert.Equal({"2,930", "3,989", "true"}, {"costOfDelivery/TotalCost", "AnticipatedNetQuotePrice", "EnableRiskMitigation"}.Select(Function(n) doc.SelectSingleNode("//Financial/" & n).InnerText))
                 frm.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub SavedExpenseKeepsItsTotal()
        Dim financials As New Manager.FinancialsManager()
        Assert.True(financials.SaveExpense(-1, "2", "Hardware", "Rails", "Mounting", "40"))
        ' The expense is kept as the only row, with the last argument "40" as its expense_total.
        Assert.Equal("40", financials.FinancialInfo.projectexpense.Single().expense_total)
    End Sub

    <Fact>
    Public Sub NewProjectShowsTheNewLabourCostsInTheLabourGrids()
        OnUi(Sub()
                 Dim frm As MainForm = OpenEsow()
                 ShowTab(frm, "tbPageFinance")
                 Dim fin As UserControls.Financials = Member(frm, "ucFinancial")
                 ' NewProject replaces the project data after the Financials tab has loaded, so
                 ' its grid must be bound to the new table.
                 Invoke(frm, "NewProject")
                 Dim labour As Object = Member(Member(Member(Member(fin, "_manager"), "Financial_Manager"), "FinancialInfo"), "projectlabourcost")
                 ' Same checks for the very object now held by FinancialInfo, not for equal
                 ' contents, so a grid still bound to the old table fails.
                 Assert.Same(labour, Find(Of Syncfusion.Windows.Forms.Grid.GridDataBoundGrid)(fin, "grdLabourCost").DataSource)
                 frm.Close()
             End Sub)
    End Sub

End Class
