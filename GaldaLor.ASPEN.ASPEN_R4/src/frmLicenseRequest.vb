Imports System.Windows.Forms
Imports ASPEN_Utils.ASPEN_Globals

''' <summary>
''' Shares its controls with the designer half of this partial class; only the company field's
''' content and editability are set at run time.
''' </summary>
Public Class frmLicenseRequest

    ''=====================================================================================================================
    '  May 06, 2015 2.4.25
    '   Added ability to override the company name.  For reseller only
    ''=====================================================================================================================
    Private Sub frmLicenseRequest_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        ' When PartnerVersion is True, the company box stays empty and editable as the designer
        ' built it.
        If ASPEN_Settings.Item("PartnerVersion") = False Then
            TextBox_Company.Text = "GaldaLor"
            TextBox_Company.ReadOnly = True  'locked
        End If
    End Sub

    Private Sub Button_Cancel_Click(sender As Object, e As System.EventArgs) Handles Button_Cancel.Click

    End Sub
End Class
