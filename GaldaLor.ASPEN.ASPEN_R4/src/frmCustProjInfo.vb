''' <summary>
''' Lets the user confirm a customer name and a project name; the caller reads CustomerName and
''' ProjectName after the dialog returns OK.
''' </summary>
Public Class frmCustProjInfo
    Public Property CustomerName() As String
        Get
            Return txtCustomerName.Text
        End Get
        Set(ByVal value As String)
            txtCustomerName.Text = value
        End Set
    End Property

    Public Property ProjectName() As String
        Get
            Return txtProjectName.Text
        End Get
        Set(ByVal value As String)
            txtProjectName.Text = value
        End Set
    End Property

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' The customer name is checked first, so the project name is validated only once the
        ' customer name passes; either failure leaves the form open, and Retry reselects the
        ' failing box.
        If Not (CalreRix.ASPEN_Util.IsValidCustProjName(CustomerName)) Then
            Dim answer As MsgBoxResult = MsgBox("Invalid Customer Name", MsgBoxStyle.Critical + _
                                         MsgBoxStyle.YesNo + _
                                         MsgBoxStyle.OkCancel + _
                                         MsgBoxStyle.Question, _
                                         "Invalid Name")

            If answer = MsgBoxResult.Retry Then
                txtCustomerName.Focus()
                txtCustomerName.SelectAll()
                Exit Sub
            End If
        ElseIf Not (CalreRix.ASPEN_Util.IsValidCustProjName(ProjectName)) Then
            Dim answer As MsgBoxResult = MsgBox("Invalid Project Name", MsgBoxStyle.Critical + _
                                        MsgBoxStyle.YesNo + _
                                        MsgBoxStyle.OkCancel + _
                                        MsgBoxStyle.Question, _
                                        "Invalid Name")

            If answer = MsgBoxResult.Retry Then
                txtProjectName.Focus()
                txtProjectName.SelectAll()
                Exit Sub
            End If
        Else
            ' With the control box turned off, setting DialogResult here is the form's shown way
            ' to close with a result.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub

    Public Sub New(ByVal customerName As String, ByVal projectname As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.CustomerName = customerName
        ' Cuts the name at the first colon, so "Site:Rev2" becomes "Site"; a name with only a
        ' backslash, or with its colon at index 0, is kept unchanged.
        If projectname.Contains(":") Or projectname.Contains("\") Then
            Dim i As Integer = projectname.IndexOf(":")
            If i > 0 Then
                projectname = projectname.Remove(i, projectname.Length - i)
            End If
        End If
        Me.ProjectName = projectname
    End Sub
End Class
