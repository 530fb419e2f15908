Imports System.IO

''' <summary>
''' One entry of My Portfolio, and the base of every portfolio node type. A node has a type string,
''' a display label, optional text and byte data, tree images, a hidden flag and child nodes. It is
''' written to XML by toXML and read back by MyPortfolioNodeFactory.createNode; the element name is
''' the node's class name, so the node type survives the round trip.
''' </summary>
Public Class MyPortfolioNode

    ''' <summary>
    ''' Image indexes (into SynergyImages.myPortfolioImages) that plug-ins pass for a value's kind.
    ''' </summary>
    Public Enum ValueType
        TEXT = CInt(SynergyImages.MyPortfolioImage.BlankPage)
        CAPACITY = CInt(SynergyImages.MyPortfolioImage.Case)
    End Enum

    Public Property Id As String = Guid.NewGuid().ToString()
    Public Property NodeType As String
    Public Property Label As String
    Public Property TextData As String
    Public Property ByteData As Byte()
    Public Property ImageIndex As Integer
    Public Property SelectedImageIndex As Integer
    Public Property HideNode As Boolean

    ''' <summary>
    ''' Set by AddChild; Nothing for a node that hangs nowhere.
    ''' </summary>
    Public Property Parent As MyPortfolioNode

    Public ReadOnly Property Children As New MyPortfolioNodeList

    Public ReadOnly Property HasChildren As Boolean
        Get
            Return Children.Count > 0
        End Get
    End Property

    Public Sub AddChild(ByVal child As MyPortfolioNode)
        child.Parent = Me
        Children.Add(child)
    End Sub

    ''' <summary>
    ''' First child (depth first when bRecursive) whose NodeType equals strNodeType, or Nothing.
    ''' </summary>
    Public Function FindChildNodeByType(ByVal strNodeType As String, ByVal bRecursive As Boolean) As MyPortfolioNode
        For Each child As MyPortfolioNode In Children
            If child.NodeType = strNodeType Then Return child
            If bRecursive Then
                Dim found As MyPortfolioNode = child.FindChildNodeByType(strNodeType, True)
                If found IsNot Nothing Then Return found
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The data (TextData) of the child found by FindChildNodeByType, or Nothing.
    ''' </summary>
    Public Function GetChildNodeData(ByVal strNodeType As String, ByVal bRecursive As Boolean) As Object
        Dim found As MyPortfolioNode = FindChildNodeByType(strNodeType, bRecursive)
        Return If(found Is Nothing, Nothing, found.TextData)
    End Function

    ''' <summary>
    ''' The node and its subtree as XML text. A non-empty strIndent indents nested elements by it.
    ''' </summary>
    Public Function toXML(Optional ByVal strIndent As String = "") As String
        Dim doc As New XmlDocument
        doc.AppendChild(toXmlElement(doc))
        Dim settings As New XmlWriterSettings With {.OmitXmlDeclaration = True}
        If Not String.IsNullOrEmpty(strIndent) Then
            settings.Indent = True
            settings.IndentChars = strIndent
        End If
        Using sw As New StringWriter
            Using xw As XmlWriter = XmlWriter.Create(sw, settings)
                doc.Save(xw)
            End Using
            Return sw.ToString()
        End Using
    End Function

    Friend Function toXmlElement(ByVal doc As XmlDocument) As XmlElement
        Dim el As XmlElement = doc.CreateElement(Me.GetType().Name)
        writeXml(el)
        Return el
    End Function

    ''' <summary>
    ''' Builds the node named by the element (a class of this assembly deriving from
    ''' MyPortfolioNode) with its subtree; Nothing for any other element.
    ''' </summary>
    Friend Shared Function fromXmlElement(ByVal el As XmlElement) As MyPortfolioNode
        Dim t As Type = GetType(MyPortfolioNode).Assembly.GetType(GetType(MyPortfolioNode).Namespace & "." & el.LocalName)
        If t Is Nothing OrElse Not GetType(MyPortfolioNode).IsAssignableFrom(t) Then Return Nothing
        Dim node As MyPortfolioNode = CType(Activator.CreateInstance(t), MyPortfolioNode)
        node.readXml(el)
        Return node
    End Function

    Protected Overridable Sub writeXml(ByVal el As XmlElement)
        el.SetAttribute("id", Id)
        If NodeType IsNot Nothing Then el.SetAttribute("type", NodeType)
        If Label IsNot Nothing Then el.SetAttribute("label", Label)
        el.SetAttribute("image", CStr(ImageIndex))
        el.SetAttribute("selectedImage", CStr(SelectedImageIndex))
        el.SetAttribute("hidden", If(HideNode, "true", "false"))
        If TextData IsNot Nothing Then
            el.AppendChild(el.OwnerDocument.CreateElement("TextData")).InnerText = TextData
        End If
        If ByteData IsNot Nothing Then
            el.AppendChild(el.OwnerDocument.CreateElement("ByteData")).InnerText = Convert.ToBase64String(ByteData)
        End If
        For Each child As MyPortfolioNode In Children
            el.AppendChild(child.toXmlElement(el.OwnerDocument))
        Next
    End Sub

    Protected Overridable Sub readXml(ByVal el As XmlElement)
        Id = el.GetAttribute("id")
        If el.HasAttribute("type") Then NodeType = el.GetAttribute("type")
        If el.HasAttribute("label") Then Label = el.GetAttribute("label")
        ImageIndex = CInt(el.GetAttribute("image"))
        SelectedImageIndex = CInt(el.GetAttribute("selectedImage"))
        HideNode = el.GetAttribute("hidden") = "true"
        For Each child As XmlNode In el.ChildNodes
            Dim childEl As XmlElement = TryCast(child, XmlElement)
            If childEl Is Nothing Then Continue For
            Select Case childEl.LocalName
                Case "TextData"
                    TextData = childEl.InnerText
                Case "ByteData"
                    ByteData = Convert.FromBase64String(childEl.InnerText)
                Case Else
                    Dim node As MyPortfolioNode = fromXmlElement(childEl)
                    If node IsNot Nothing Then AddChild(node)
            End Select
        Next
    End Sub

End Class

''' <summary>
''' Child list of a portfolio node.
''' </summary>
Public Class MyPortfolioNodeList
    Inherits List(Of MyPortfolioNode)
End Class

''' <summary>
''' Where in the portfolio data goes: the folder or solution node that holds it.
''' </summary>
Public Class MyPortfolioLocation
    Public Sub New(ByVal node As MyPortfolioNode)
        Me.Node = node
    End Sub

    Public ReadOnly Property Node As MyPortfolioNode
End Class
