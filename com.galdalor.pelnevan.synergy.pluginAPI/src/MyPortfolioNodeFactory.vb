Imports System.Globalization
Imports Syncfusion.Windows.Forms.Tools

''' <summary>
''' Creates portfolio nodes: new portfolios, plug-in data trees, nodes read back from XML, copies,
''' and tree-view nodes that show them.
''' </summary>
Public Class MyPortfolioNodeFactory

    Private Shared objLock As New Object
    Private Shared mpnfInstance As MyPortfolioNodeFactory = Nothing

    Private Sub New()
    End Sub

    Public Shared ReadOnly Property Instance As MyPortfolioNodeFactory
        Get
            SyncLock objLock
                If mpnfInstance Is Nothing Then
                    mpnfInstance = New MyPortfolioNodeFactory
                End If
            End SyncLock
            Return mpnfInstance
        End Get
    End Property

    Public Function createNewPortfolio() As MyPortfolioRoot
        Return New MyPortfolioRoot
    End Function

    ''' <summary>
    ''' Reads a node written by toXML; Nothing when the XML's top element is no portfolio node.
    ''' </summary>
    Public Function createNode(ByVal strXml As String) As MyPortfolioNode
        Dim doc As New XmlDocument
        doc.LoadXml(strXml)
        Return createNode(doc.DocumentElement)
    End Function

    Public Function createNode(ByVal el As XmlElement) As MyPortfolioNode
        Return MyPortfolioNode.fromXmlElement(el)
    End Function

    ''' <summary>
    ''' An empty data tree for the plug-in (a SynergyPlugin/ISynergyPlugin, or any object with Id,
    ''' Name and Version properties), labelled with its name and recording its id, version and the
    ''' current culture.
    ''' </summary>
    Public Function createDataRootNode(ByVal plugin As Object) As MyPortfolioDataRootNode
        Dim root As New MyPortfolioDataRootNode
        root.NodeType = PluginUtil.getPluginId(plugin)
        root.Label = PluginUtil.getPluginName(plugin)
        root.ImageIndex = SynergyImages.MyPortfolioImage.xpMyPlugins
        root.SelectedImageIndex = root.ImageIndex
        root.Specifications.updateSpecs(plugin, String.Empty, PluginUtil.getPluginVersion(plugin))
        root.Specifications.Locale = CultureInfo.CurrentCulture.Name
        Return root
    End Function

    Public Function createDataNode(ByVal parent As MyPortfolioNode) As MyPortfolioNode
        Return createDataNode(parent, Nothing, 0, Nothing, Nothing)
    End Function

    ''' <summary>
    ''' A data node under parent (which may be Nothing). Its label is "strLabel: strText", or just
    ''' strText when strLabel is Nothing or empty; data becomes its TextData.
    ''' </summary>
    Public Function createDataNode(ByVal parent As MyPortfolioNode, ByVal strNodeType As String, ByVal nImageIndex As Integer,
                                   ByVal strLabel As String, ByVal strText As String, Optional ByVal data As Object = Nothing) As MyPortfolioNode
        Dim node As New MyPortfolioNode With {
            .NodeType = strNodeType,
            .ImageIndex = nImageIndex,
            .SelectedImageIndex = nImageIndex,
            .Label = If(String.IsNullOrEmpty(strLabel), strText, strLabel & ": " & strText),
            .TextData = If(data Is Nothing, Nothing, CStr(data))}
        If parent IsNot Nothing Then parent.AddChild(node)
        Return node
    End Function

    Public Function createByteDataNode(ByVal parent As MyPortfolioNode, ByVal strNodeType As String, ByVal nImageIndex As Integer,
                                       ByVal strLabel As String, ByVal strText As String, ByVal byteData As Byte()) As MyPortfolioNode
        Dim node As MyPortfolioNode = createDataNode(parent, strNodeType, nImageIndex, strLabel, strText)
        node.ByteData = byteData
        Return node
    End Function

    ''' <summary>
    ''' A deep copy with the same ids; a data root's copy keeps the original's location.
    ''' </summary>
    Public Function cloneNode(ByVal node As MyPortfolioNode) As MyPortfolioNode
        If node Is Nothing Then Return Nothing
        Dim copy As MyPortfolioNode = createNode(node.toXML())
        If TypeOf node Is MyPortfolioDataRootNode Then
            CType(copy, MyPortfolioDataRootNode).Location = CType(node, MyPortfolioDataRootNode).Location
        End If
        Return copy
    End Function

    ''' <summary>
    ''' A TreeNode showing node (Tag = node), added under parent when given. Hidden nodes are left
    ''' out unless bIncludeHidden; children are added when bRecursive.
    ''' </summary>
    Public Function createTreeNode(ByVal node As MyPortfolioNode, ByVal parent As TreeNode, ByVal bIncludeHidden As Boolean, ByVal bRecursive As Boolean) As TreeNode
        If node Is Nothing OrElse (node.HideNode AndAlso Not bIncludeHidden) Then Return Nothing
        Dim tn As New TreeNode(node.Label) With {.Tag = node, .ImageIndex = node.ImageIndex, .SelectedImageIndex = node.SelectedImageIndex}
        If parent IsNot Nothing Then parent.Nodes.Add(tn)
        If bRecursive Then
            For Each child As MyPortfolioNode In node.Children
                createTreeNode(child, tn, bIncludeHidden, True)
            Next
        End If
        Return tn
    End Function

    ''' <summary>
    ''' As createTreeNode, for a TreeViewAdv.
    ''' </summary>
    Public Function createTreeNodeAdv(ByVal node As MyPortfolioNode, ByVal parent As TreeNodeAdv, ByVal bIncludeHidden As Boolean, ByVal bRecursive As Boolean) As TreeNodeAdv
        If node Is Nothing OrElse (node.HideNode AndAlso Not bIncludeHidden) Then Return Nothing
        Dim tn As New TreeNodeAdv(node.Label)
        tn.Tag = node
        tn.LeftImageIndices = New Integer() {node.ImageIndex}
        If parent IsNot Nothing Then parent.Nodes.Add(tn)
        If bRecursive Then
            For Each child As MyPortfolioNode In node.Children
                createTreeNodeAdv(child, tn, bIncludeHidden, True)
            Next
        End If
        Return tn
    End Function

End Class
