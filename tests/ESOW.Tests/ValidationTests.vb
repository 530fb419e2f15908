' Checks that a save with an empty required field lists it in the error grid, and that the error
' indicator's double-click handler moves to the field's tab and focus, for a text box and for a
' contact grid cell. Also checks that Library.Common.getXml keeps a quoted font size parseable.
Imports System.Data
Imports GaldaLor.eSOW
Imports Xunit

''' <summary>
''' Job 3: a save with an empty required field lists it in the error list, and a double-click on it goes to the field.
''' </summary>
Public Class ValidationTests

    <Fact>
    Public Sub EmptyRequiredFieldIsListedAndDoubleClickGoesToIt()
        OnUi(Sub()
                 Dim frm As MainForm = OpenEsow()
                 Find(Of TextBox)(frm, "txtProjectName").Text = "Validated project"
                 ShowTab(frm, "tbPagePrjNotes")
                 ' The save starts from Project Notes, so the later check of the selected tab
                 ' shows that the double-click switched tabs.
                 CType(Member(frm, "toolStripSpltSave"), ToolStripItem).PerformClick()
                 Dim errors As DataGridView = Find(Of DataGridView)(frm, "dgErrorList")
                 ' Single needs exactly one error row whose control_id is txtCompanyName.
                 Dim company As DataGridViewRow = errors.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells("control_id").Value) = "txtCompanyName")
                 Assert.Equal({"General Information", "Company Name"}, {"parent_control_display_name", "control_display_name"}.Select(Function(n) CStr(company.Cells(n).Value)))
                 errors.CurrentCell = company.Cells("message")
                 ' Host.Invoke binds only non-public instance methods; the handler acts on
                 ' errors.CurrentCell set just above.
                 Invoke(Member(frm, "ucErrorIndicator"), "dgErrorList_DoubleClick", errors, EventArgs.Empty)
                 Assert.Equal("tbPageGeninfo", frm.tbMainForm.SelectedTab.Name)
                 Assert.True(Find(Of TextBox)(frm, "txtCompanyName").Focused)
                 ' An empty cell of the contact grid (the Project Lead's name) goes to its cell, from another tab.
                 ShowTab(frm, "tbPagePrjNotes")
                 ' This control_id names a contact grid cell rather than a control, and it is
                 ' chosen after leaving the General Information tab again.
                 errors.CurrentCell = errors.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells("control_id").Value) = "Cell12").Cells("message")
                 Invoke(Member(frm, "ucErrorIndicator"), "dgErrorList_DoubleClick", errors, EventArgs.Empty)
                 Assert.Equal("tbPageGeninfo", frm.tbMainForm.SelectedTab.Name)
                 Dim contacts As DataGridView = Find(Of DataGridView)(frm, "dgUserInfo")
                 ' Exactly one cell must be selected, in the row whose Contact Type is Project
                 ' Lead and in the Name column.
                 Assert.Equal({"Project Lead", "Name"}, {CStr(contacts.SelectedCells.Cast(Of DataGridViewCell)().Single().OwningRow.Cells("Contact Type").Value), contacts.SelectedCells(0).OwningColumn.Name})
                 Assert.True(contacts.Focused)
                 frm.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub QuotedFontSizeStaysWellFormed()
        Dim doc As New Xml.XmlDocument
        ' LoadXml throws if getXml's output is not well-formed, and the size attribute must still
        ' read back as 3.
        doc.LoadXml(Library.Common.getXml("<font size=""3"">Scope</font>"))
        Assert.Equal("3", doc.SelectSingleNode("//font/@size").Value)
    End Sub

End Class
