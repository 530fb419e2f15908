Public Class frmMyPortfolioProperties
    ''' <summary>
    ''' Controls stay Nothing until InitializeComponent runs, so set their values only after it.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Designer.
        InitializeComponent()

    End Sub

End Class
