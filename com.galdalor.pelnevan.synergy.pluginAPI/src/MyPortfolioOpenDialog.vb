''' <summary>
''' Lets a plug-in's user pick saved data of that plug-in (all plug-ins' data when Plugin is
''' Nothing) from My Portfolio. After OK, DataNode is a copy of the chosen data that keeps its
''' location in the portfolio.
''' </summary>
Public Class MyPortfolioOpenDialog
    Inherits Form

    ''' <summary>
    ''' Shared by every instance. When it is Nothing, OnLoad adds no nodes, so OK can never become
    ''' enabled.
    ''' </summary>
    Public Shared Property PortfolioProvider As IMyPortfolioProvider

    Public Property Plugin As SynergyPlugin

    ''' <summary>
    ''' Only btnOK_Click sets this field, so after Cancel on a fresh dialog DataNode is still
    ''' Nothing.
    ''' </summary>
    Private mDataNode As MyPortfolioDataRootNode = Nothing

    Public ReadOnly Property DataNode As MyPortfolioDataRootNode
        Get
            Return mDataNode
        End Get
    End Property

    Private tvPortfolio As New TreeView With {.Dock = DockStyle.Fill, .HideSelection = False}
    Private btnOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Enabled = False}

    Public Sub New()
        Text = "Open from My Portfolio"
        Size = New Size(420, 480)
        StartPosition = FormStartPosition.CenterParent
        tvPortfolio.ImageList = SynergyImages.myPortfolioImages

        Dim btnCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
        AddHandler btnOK.Click, AddressOf btnOK_Click
        ' OK is enabled only while the selected tree node's Tag is a data root node; selecting a
        ' folder, solution or root disables it again.
        AddHandler tvPortfolio.AfterSelect, Sub() btnOK.Enabled = TypeOf tvPortfolio.SelectedNode.Tag Is MyPortfolioDataRootNode
        AddHandler tvPortfolio.NodeMouseDoubleClick,
            Sub()
                ' A double-click does not raise the button's Click event, so it runs btnOK_Click
                ' itself. Setting DialogResult then closes the modal dialog with OK. It does
                ' nothing on container nodes because btnOK is disabled there.
                If btnOK.Enabled Then
                    btnOK_Click(btnOK, EventArgs.Empty)
                    DialogResult = DialogResult.OK
                End If
            End Sub
        AcceptButton = btnOK
        CancelButton = btnCancel

        Dim pnlButtons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .AutoSize = True, .FlowDirection = FlowDirection.RightToLeft}
        pnlButtons.Controls.AddRange(New Control() {btnCancel, btnOK})
        Controls.AddRange(New Control() {tvPortfolio, pnlButtons})
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        If PortfolioProvider Is Nothing Then Return
        addTreeNodesForPlugin()
        tvPortfolio.ExpandAll()
    End Sub

    Private Sub addTreeNodesForPlugin()
        ' A Nothing id accepts data of every plug-in; otherwise only data whose NodeType equals
        ' the plug-in's id. Containers are always accepted so the path down to the data is shown,
        ' which also means folders holding no matching data still appear.
        Dim strPluginId As String = If(Plugin Is Nothing, Nothing, Plugin.getPluginId())
        MyPortfolioSaveAsDialog.addTreeNodes(tvPortfolio.Nodes, PortfolioProvider.GetMyPortfolioRootNode(),
            Function(node) MyPortfolioSaveAsDialog.isContainer(node) OrElse
                           (TypeOf node Is MyPortfolioDataRootNode AndAlso (strPluginId Is Nothing OrElse node.NodeType = strPluginId)))
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' The Tag is a MyPortfolioDataRootNode here because both ways in run only while the
        ' AfterSelect check holds. The dialog keeps the result of cloneNode, not the node held by
        ' the tree.
        mDataNode = CType(MyPortfolioNodeFactory.Instance.cloneNode(CType(tvPortfolio.SelectedNode.Tag, MyPortfolioNode)), MyPortfolioDataRootNode)
    End Sub

End Class
