Imports com.galdalor.pelnevan.synergy.common
Imports com.galdalor.pelnevan.synergy.framework
Imports GaldaLor.eSOW

''' <summary>
''' The eSOW plug-in as the host starts it for a signed-in user entitled to it (synergy_ses, set by
''' the tests alone, as the licence server would grant it). Its temp folder (%Temp%) lies in TempDir.
''' </summary>
Friend Module EsowHost

    Public Function OpenEsow() As MainForm
        Environment.SetEnvironmentVariable("Temp", TempDir)
        ' As on a machine set to English (United States); Mono's invariant culture is read-only.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
        If Not Entitlements.Contains("synergy_ses") Then Entitlements.Add("synergy_ses")
        Dim frm As frmMainSynergy = OpenMainWindow()
        Dim mnuPlanning As ToolStripMenuItem = Member(frm, "PlanningToolStripMenuItem")
        Dim before As MainForm() = Application.OpenForms.OfType(Of MainForm)().ToArray()
        mnuPlanning.DropDownItems.Cast(Of ToolStripItem)().Single(Function(i) i.Text = Library.Common.ProjectNameWithoutVersion).PerformClick()
        Return Application.OpenForms.OfType(Of MainForm)().Except(before).Single()
    End Function

    ''' <summary>
    ''' The project as SaveTabData serialises it (a warning prompt is answered Yes).
    ''' </summary>
    Public Function Saved(ByVal frm As MainForm) As Xml.XmlDocument
        Dialogs.Answer(Library.Common.ProjectNameWithoutVersion, DialogResult.Yes)
        Dim doc As New Xml.XmlDocument
        doc.LoadXml(frm.SaveTabData())
        Return doc
    End Function

    ''' <summary>
    ''' Answers the next Save As dialog with strPath.
    ''' </summary>
    Public Sub AnswerSaveAs(ByVal strPath As String)
        AnswerWith("Save As", Sub(f)
                                  f.Controls.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso Not c.Text.Contains("(*.")).Text = strPath
                                  f.Controls.OfType(Of Button)().Single(Function(b) b.Text = "Save").PerformClick()
                              End Sub)
    End Sub

    ''' <summary>
    ''' Answers the dialog titled strTitle with what a user does in it (act), once the answering
    ''' timer tick has ended, as what follows may show dialogs of its own.
    ''' </summary>
    Public Sub AnswerWith(ByVal strTitle As String, ByVal act As Action(Of Form))
        Dialogs.Answers(strTitle) = Sub(f) f.BeginInvoke(Sub() act(f))
    End Sub

    ''' <summary>
    ''' The control named strName on frm (designer fields are private).
    ''' </summary>
    Public Function Find(Of T As Control)(ByVal frm As Control, ByVal strName As String) As T
        Return CType(frm.Controls.Find(strName, True).Single(), T)
    End Function

    ''' <summary>
    ''' Brings the tab strName to the front, as a click on it does (a tab's control loads when first shown).
    ''' </summary>
    Public Sub ShowTab(ByVal frm As MainForm, ByVal strName As String)
        frm.tbMainForm.SelectedTab = Find(Of TabPage)(frm, strName)
    End Sub

    ''' <summary>
    ''' Picks the item shown as strText, as a click in the list does.
    ''' </summary>
    Public Sub Pick(ByVal combo As ComboBox, ByVal strText As String)
        combo.SelectedIndex = combo.FindStringExact(strText)
    End Sub

End Module
