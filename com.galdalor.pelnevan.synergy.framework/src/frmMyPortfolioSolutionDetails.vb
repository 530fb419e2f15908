Imports com.galdalor.pelnevan.synergy.pluginAPI

''' <summary>
''' Details panel of a solution in My Portfolio (served by DefaultSolutionDetailsHandler, which
''' shows tabControl): the entries the solution holds with their kind.
''' </summary>
Public Class frmMyPortfolioSolutionDetails

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub setDetailsData(ByVal mpNode As MyPortfolioNode)
        lvContents.Items.Clear()
        If mpNode Is Nothing Then
            Return
        End If
        For Each mpChild As MyPortfolioNode In mpNode.Children
            Dim strKind As String = mpChild.GetType().Name.Replace("MyPortfolio", "")
            If TypeOf mpChild Is MyPortfolioDataRootNode Then
                Dim plugin As SynergyPlugin = SynergyPluginManager.getInstance().getPluginById(CType(mpChild, MyPortfolioDataRootNode).Specifications.PluginID)
                If plugin IsNot Nothing Then
                    strKind = plugin.getPluginName()
                End If
            End If
            lvContents.Items.Add(New ListViewItem(New String() {mpChild.Label, strKind}))
        Next
    End Sub

End Class
