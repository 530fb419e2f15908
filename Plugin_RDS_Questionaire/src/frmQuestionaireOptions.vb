''' <summary>
''' The questionnaire's choices: the customer and sales order, which modules (sheets) it holds, and
''' per module the options whose questions it asks. A question row tagged with an option whose box
''' is unchecked is hidden. Controls are named as GenerateQuestionaireFromTemplate looks them up:
''' "RDSModule_Groupbox_&lt;module&gt;_Options" holding "ModuleOption_Checkbox_&lt;module&gt;_&lt;option&gt;".
''' </summary>
Public Class frmQuestionaireOptions
    Inherits Form

    Public Shared ReadOnly Modules() As String = {"Base", "SAN", "OSSV", "SnapMirror", "SnapVault", "MetroCluster", _
                    "Exchange_Base", "Exchange_Cluster", "Exchange_SMBR", "Exchange_DR", "Exchange_LCR_CCR", "Exchange_Backup", _
                    "SQL_Base", "SQL_DR", "SQL_BackupVTL"}
    ''' <summary>The options the template tags question rows with, by module.</summary>
    Public Shared ReadOnly ModuleOptions As New Dictionary(Of String, String()) From {{"SAN", {"FCP", "iSCSI"}}}

    Friend TextBox_CustomerName As New TextBox With {.Location = New Point(120, 12), .Width = 220}
    Friend TextBox_SalesOrder As New TextBox With {.Location = New Point(120, 40), .Width = 220}
    Private ReadOnly moduleBoxes As New Dictionary(Of String, CheckBox)

    Public Sub New()
        Text = "RDS+ Questionnaire Options"
        AutoScroll = True
        ClientSize = New Size(360, 520)
        Controls.Add(New Label With {.Text = "Customer", .Location = New Point(12, 15), .AutoSize = True})
        Controls.Add(New Label With {.Text = "Sales order", .Location = New Point(12, 43), .AutoSize = True})
        Controls.AddRange(New Control() {TextBox_CustomerName, TextBox_SalesOrder})
        Dim y As Integer = 72
        For Each m As String In Modules
            Dim box As New CheckBox With {.Name = "RDSModule_Checkbox_" & m, .Text = m.Replace("_", " "), .Checked = True, .AutoSize = True, .Location = New Point(12, y)}
            moduleBoxes(m) = box
            Controls.Add(box)
            y += 24
            If ModuleOptions.ContainsKey(m) Then
                Dim group As New GroupBox With {.Name = "RDSModule_Groupbox_" & m & "_Options", .Text = m.Replace("_", " ") & " options", .Location = New Point(30, y), .Size = New Size(300, 48)}
                Dim x As Integer = 10
                For Each opt As String In ModuleOptions(m)
                    group.Controls.Add(New CheckBox With {.Name = "ModuleOption_Checkbox_" & m & "_" & opt, .Text = opt, .Checked = True, .AutoSize = True, .Location = New Point(x, 18)})
                    x += 90
                Next
                Controls.Add(group)
                y += 54
            End If
        Next
        Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(184, y + 8)}
        Dim cancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Location = New Point(265, y + 8)}
        Controls.AddRange(New Control() {ok, cancel})
        AcceptButton = ok
        CancelButton = cancel
    End Sub

    ''' <summary>Whether the questionnaire holds the module (sheet) of that name.</summary>
    Public Function isModuleEnabled(ByVal strModule As String) As Boolean
        Return moduleBoxes.ContainsKey(strModule) AndAlso moduleBoxes(strModule).Checked
    End Function

End Class
