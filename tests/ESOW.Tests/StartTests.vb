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

End Class
