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
                 Find(Of ComboBox)(frm, "cmbProjectType").SelectedIndex = 1
                 Find(Of ComboBox)(frm, "cmbGeo").SelectedIndex = 0
                 Dim area As ComboBox = Find(Of ComboBox)(frm, "cmbArea")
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
                 Assert.Equal({"1", "1", "2", "0"}, {"Geo", "Area", "Region", "District"}.Select(Function(n) doc.SelectSingleNode("//SalesTeamInfo/" & n).InnerText))
                 Assert.Equal("dana@acme.example", doc.SelectSingleNode("//ContactInformation[ContactType='Project Lead']/Email").InnerText)
                 Assert.Equal(" Array refresh", frm.ProjectName.Replace("Project Name:", ""))
                 ' The customer joins the user's list of companies, kept encrypted.
                 Dim strList As String = Library.Common.GetLocalPath & "XMLFiles/CompanyInfo.xml"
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
                 Pick(Find(Of ComboBox)(frm, "ddServiceRecipientCountry"), "Sylvania")
                 Assert.Equal("Example Services GmbH", Find(Of TextBox)(frm, "txtPurchaseOrder").Text)
                 Pick(Find(Of ComboBox)(frm, "ddZone"), "Sylvania")
                 Dim sites As DataTable = CType(Find(Of Syncfusion.Windows.Forms.Grid.GridDataBoundGrid)(frm, "grdSiteOfProffServicePerformance").DataSource, DataTable)
                 sites.Rows.Add(Nothing, "Main data centre", "Lindenfeld", "Rack room 2")
                 Dim solutions As solutions.solutionDataTable = Find(Of Syncfusion.Windows.Forms.Grid.GridDataBoundGrid)(frm, "grdSolutionType").DataSource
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
                 notes.Rows.Add(Nothing, "Risk", "Power", "Two feeds per rack")
                 Dim doc As Xml.XmlDocument = Saved(frm)
                 Assert.Equal("Two feeds per rack", doc.SelectSingleNode("//ProjectNotes//project_details").InnerText)
                 Dim strFile As String = Path.Combine(TempDir, "notes.xls")
                 AnswerSaveAs(strFile)
                 Invoke(Member(frm, "ucProjectNotes"), "lnkExport_LinkClicked", Nothing, Nothing)
                 Dim xls As New Xml.XmlDocument
                 xls.Load(strFile)
                 Assert.Contains("Two feeds per rack", xls.InnerText)
                 Assert.Contains("Notes project", xls.InnerText)
                 frm.Close()
             End Sub)
    End Sub

End Class
