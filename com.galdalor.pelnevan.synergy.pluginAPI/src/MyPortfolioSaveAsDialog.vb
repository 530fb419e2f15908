''' <summary>
''' Lets a plug-in's user pick where in My Portfolio to store data and under which label. The tree
''' shows the portfolio's folders and solutions from PortfolioProvider, which can also add new
''' ones. After OK, PortfolioLocation is the chosen node (Nothing when none was chosen) and
''' DataLabel the entered label.
''' </summary>
Public Class MyPortfolioSaveAsDialog
    Inherits Form

    ''' <summary>
    ''' Shared by every instance. When it is Nothing, fillTree leaves the tree empty and the New
    ''' Folder and New Solution buttons do nothing.
    ''' </summary>
    Public Shared Property PortfolioProvider As IMyPortfolioProvider

    ''' <summary>
    ''' The caller may set this and DataLabel before showing the dialog; OnLoad uses them to
    ''' preselect a node and prefill the label, and btnOK_Click overwrites both.
    ''' </summary>
    Public Property PortfolioLocation As MyPortfolioLocation
    Public Property DataLabel As String

    Private tvPortfolio As New TreeView With {.Dock = DockStyle.Fill, .HideSelection = False}
    Private txtLabel As New TextBox With {.Dock = DockStyle.Fill}

    Public Sub New()
        Text = "Save to My Portfolio"
        Size = New Size(420, 480)
        StartPosition = FormStartPosition.CenterParent
        tvPortfolio.ImageList = SynergyImages.myPortfolioImages

        Dim btnOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
        Dim btnCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
        Dim btnFolder As New Button With {.Text = "New Folder", .AutoSize = True}
        Dim btnSolution As New Button With {.Text = "New Solution", .AutoSize = True}
        AddHandler btnOK.Click, AddressOf btnOK_Click
        AddHandler btnFolder.Click, Sub() addNode(False)
        AddHandler btnSolution.Click, Sub() addNode(True)
        AcceptButton = btnOK
        CancelButton = btnCancel

        Dim pnlButtons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .AutoSize = True, .FlowDirection = FlowDirection.RightToLeft}
        pnlButtons.Controls.AddRange(New Control() {btnCancel, btnOK, btnSolution, btnFolder})
        Dim pnlLabel As New TableLayoutPanel With {.Dock = DockStyle.Bottom, .AutoSize = True, .ColumnCount = 2}
        pnlLabel.Controls.Add(New Label With {.Text = "Label:", .AutoSize = True, .Anchor = AnchorStyles.Left})
        pnlLabel.Controls.Add(txtLabel)
        pnlLabel.ColumnStyles.Add(New ColumnStyle(SizeType.AutoSize))
        pnlLabel.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
        Controls.AddRange(New Control() {tvPortfolio, pnlLabel, pnlButtons})
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        txtLabel.Text = DataLabel
        fillTree(If(PortfolioLocation Is Nothing, Nothing, PortfolioLocation.Node))
    End Sub

    Private Sub fillTree(ByVal selectNode As MyPortfolioNode)
        ' The tree is rebuilt from the provider each time, so clearing first keeps a second call
        ' (after addNode) from duplicating every node.
        tvPortfolio.Nodes.Clear()
        If PortfolioProvider Is Nothing Then Return
        ' Only containers are accepted, and addTreeNodes stops at a rejected node, so data nodes
        ' and anything below them never appear here.
        addTreeNodes(tvPortfolio.Nodes, PortfolioProvider.GetMyPortfolioRootNode(), AddressOf isContainer)
        tvPortfolio.ExpandAll()
        ' findTreeNode returns Nothing when selectNode is Nothing or not in the new tree, leaving
        ' no node selected.
        tvPortfolio.SelectedNode = findTreeNode(tvPortfolio.Nodes, selectNode)
    End Sub

    Private Sub addNode(ByVal bSolution As Boolean)
        If PortfolioProvider Is Nothing Then Return
        ' With nothing selected the new node goes under the portfolio root. Any selected Tag is a
        ' container, since fillTree adds nothing else.
        Dim parent As MyPortfolioNode = If(tvPortfolio.SelectedNode Is Nothing, PortfolioProvider.GetMyPortfolioRootNode(), CType(tvPortfolio.SelectedNode.Tag, MyPortfolioNode))
        ' The provider does the adding and receives this dialog as its second argument; a Nothing
        ' result is treated as nothing added.
        Dim added As MyPortfolioNode = If(bSolution, CType(PortfolioProvider.AddSolution(parent, Me), MyPortfolioNode), PortfolioProvider.AddFolder(parent, Me))
        ' The new node is selected after the rebuild, or the parent when the provider returned
        ' Nothing.
        fillTree(If(added, parent))
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs)
        DataLabel = txtLabel.Text
        ' Runs before the OK DialogResult closes the form. With no selection PortfolioLocation
        ' becomes Nothing, and the label is taken as typed, even when empty.
        PortfolioLocation = If(tvPortfolio.SelectedNode Is Nothing, Nothing, New MyPortfolioLocation(CType(tvPortfolio.SelectedNode.Tag, MyPortfolioNode)))
    End Sub

    Public Shared Function isContainer(ByVal node As MyPortfolioNode) As Boolean
        ' These three node types are the ones whose children are walked and shown.
        ' MyPortfolioOpenDialog reuses this test to keep its path to data visible.
        Return TypeOf node Is MyPortfolioRoot OrElse TypeOf node Is MyPortfolioFolder OrElse TypeOf node Is MyPortfolioSolution
    End Function

    ''' <summary>
    ''' Adds node and, below it, its accepted descendants, when accept takes node.
    ''' </summary>
    Friend Shared Sub addTreeNodes(ByVal nodes As TreeNodeCollection, ByVal node As MyPortfolioNode, ByVal accept As Func(Of MyPortfolioNode, Boolean))
        ' Rejecting a node drops its whole subtree, and a Nothing node, such as a missing
        ' portfolio root, adds nothing.
        If node Is Nothing OrElse Not accept(node) Then Return
        Dim tn As TreeNode = MyPortfolioNodeFactory.Instance.createTreeNode(node, Nothing, True, False)
        nodes.Add(tn)
        ' Children of non-container nodes are never visited, even when accept would take them.
        If isContainer(node) Then
            For Each child As MyPortfolioNode In node.Children
                addTreeNodes(tn.Nodes, child, accept)
            Next
        End If
    End Sub

    Public Shared Function findTreeNode(ByVal nodes As TreeNodeCollection, ByVal node As MyPortfolioNode) As TreeNode
        ' Depth-first search by reference (Is), returning the first match in pre-order; an equal
        ' but different node object is not found.
        If node Is Nothing Then Return Nothing
        For Each tn As TreeNode In nodes
            If tn.Tag Is node Then Return tn
            Dim found As TreeNode = findTreeNode(tn.Nodes, node)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

End Class
