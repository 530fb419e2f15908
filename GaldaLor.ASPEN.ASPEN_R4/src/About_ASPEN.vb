Imports System.Reflection
Imports CalreRix

Public NotInheritable Class About_ASPEN

    Private Sub About_ASPEN_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        'Set the label text on the about screen at runtime.
        LabelCopyright.Text = My.Application.Info.Copyright
        LabelCompanyName.Text = My.Application.Info.CompanyName
        TextBoxDescription.Text = "Storage Design Studio"
        LabelVersion.Text = "Version: " & Trim(Assembly.GetExecutingAssembly.FullName.Split(",")(1).Replace("Version=", ""))

        ' The licence tier text follows SDS_Globals.Feature_Advanced.
        Label_License.Text = IIf(SDS_Globals.Feature_Advanced, "SDS Advanced", "SDS")


    End Sub

    Private Sub OKButton_Click(sender As System.Object, e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

End Class
