Imports com.galdalor.pelnevan.synergy.common
Imports GaldaLor.eSOW
Imports Xunit

Public Class StartTests

    ''' <summary>
    ''' Job 1: the host finds the plug-in and its Planning menu item opens MainForm as a tab, with
    ''' its seven tabs for the signed-in employee.
    ''' </summary>
    <Fact>
    Public Sub MenuItemOpensMainFormWithItsTabsForTheSignedInUser()
        OnUi(Sub()
                 Dim frm As MainForm = OpenEsow()
                 Dim tabs As TabControl = Member(frm, "tbMainForm")
                 Assert.Equal({"tbPageGeninfo", "tbPagePrjDet", "tbPagePrjNotes", "tbPagePrjScope", "tbPagePrjExcep", "tbPageFinance", "tbPageOutput"},
                              tabs.TabPages.Cast(Of TabPage)().Select(Function(t) t.Name))
                 Assert.Equal(1, Library.Common.role)
                 frm.Close()
             End Sub)
    End Sub

    ''' <summary>
    ''' Job 1: a user of unknown type is told so, and MainForm builds no controls.
    ''' </summary>
    <Fact>
    Public Sub UnknownUserTypeGetsNoControls()
        OnUi(Sub()
                 OpenEsow().Close()
                 Dim signedIn As Object = Member(LoginUtil.Instance, "utUserType")
                 Member(LoginUtil.Instance, "utUserType") = LoginUtil.UserType.UNKNOWN
                 Try
                     Dim seen As Integer = Dialogs.Seen.Count
                     Dim frm As MainForm = OpenEsow()
                     Assert.Contains(Library.Common.ProjectNameWithoutVersion, Dialogs.Seen.Skip(seen))
                     Assert.Null(frm.tbMainForm)
                     Assert.Empty(frm.Controls)
                     frm.Close()
                 Finally
                     Member(LoginUtil.Instance, "utUserType") = signedIn
                 End Try
             End Sub)
    End Sub

End Class
