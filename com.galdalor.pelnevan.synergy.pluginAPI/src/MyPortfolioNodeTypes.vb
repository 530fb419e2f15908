Imports System.Globalization
Imports System.IO

''' <summary>
''' Top node of a portfolio (.clv) file.
''' </summary>
Public Class MyPortfolioRoot
    Inherits MyPortfolioNode
    Public Sub New()
        Label = "My Portfolio"
        ImageIndex = SynergyImages.MyPortfolioImage.MyPortfolio
        SelectedImageIndex = ImageIndex
    End Sub
End Class

Public Class MyPortfolioFolder
    Inherits MyPortfolioNode
    Public Sub New()
        ImageIndex = SynergyImages.MyPortfolioImage.Folder
        SelectedImageIndex = ImageIndex
    End Sub
End Class

Public Class MyPortfolioSolution
    Inherits MyPortfolioNode
    Public Sub New()
        ImageIndex = SynergyImages.MyPortfolioImage.Solution
        SelectedImageIndex = ImageIndex
    End Sub
End Class

''' <summary>
''' A note; its text is the node's TextData.
''' </summary>
Public Class MyPortfolioNote
    Inherits MyPortfolioNode
    Public Sub New()
        ImageIndex = SynergyImages.MyPortfolioImage.Note
        SelectedImageIndex = ImageIndex
    End Sub
End Class

Public Class MyPortfolioAppointment
    Inherits MyPortfolioNode

    Public Property DateTime As Date
    Public Property RemindMe As Boolean

    Public Sub New()
        ImageIndex = SynergyImages.MyPortfolioImage.Appointment
        SelectedImageIndex = ImageIndex
    End Sub

    Protected Overrides Sub writeXml(ByVal el As XmlElement)
        MyBase.writeXml(el)
        el.SetAttribute("dateTime", DateTime.ToString("o", CultureInfo.InvariantCulture))
        el.SetAttribute("remindMe", If(RemindMe, "true", "false"))
    End Sub

    Protected Overrides Sub readXml(ByVal el As XmlElement)
        MyBase.readXml(el)
        DateTime = Date.Parse(el.GetAttribute("dateTime"), CultureInfo.InvariantCulture, DateTimeStyles.RoundtripKind)
        RemindMe = el.GetAttribute("remindMe") = "true"
    End Sub
End Class

Public Class MyPortfolioHardware
    Inherits MyPortfolioNode
    Public Sub New()
        ImageIndex = SynergyImages.MyPortfolioImage.Hardware
        SelectedImageIndex = ImageIndex
    End Sub
End Class

Public Class MyPortfolioSoftware
    Inherits MyPortfolioNode
    Public Sub New()
        ImageIndex = SynergyImages.MyPortfolioImage.Software
        SelectedImageIndex = ImageIndex
    End Sub
End Class

Public Class MyPortfolioServices
    Inherits MyPortfolioNode
    Public Sub New()
        ImageIndex = SynergyImages.MyPortfolioImage.Services
        SelectedImageIndex = ImageIndex
    End Sub
End Class

''' <summary>
''' The user-selections or results section of a plug-in's data.
''' </summary>
Public Class MyPortfolioDataContainer
    Inherits MyPortfolioNode
End Class

''' <summary>
''' Descriptive values of a plug-in's data. Each value is a child node whose NodeType is the
''' property name, whose TextData is the value and whose Label reads "Caption: value".
''' </summary>
Public Class MyPortfolioSpecifications
    Inherits MyPortfolioNode

    Public Sub New()
        Label = "Specifications"
    End Sub

    Public Property PluginID As String
        Get
            Return getSpec("PluginID")
        End Get
        Set(ByVal value As String)
            setSpec("PluginID", "Plugin ID", value)
        End Set
    End Property

    Public Property PluginVersion As String
        Get
            Return getSpec("PluginVersion")
        End Get
        Set(ByVal value As String)
            setSpec("PluginVersion", "Plugin Version", value)
        End Set
    End Property

    Public Property DatabaseSource As String
        Get
            Return getSpec("DatabaseSource")
        End Get
        Set(ByVal value As String)
            setSpec("DatabaseSource", "Database Source", value)
        End Set
    End Property

    ''' <summary>
    ''' Culture name the values were written in, for example "en-US".
    ''' </summary>
    Public Property Locale As String
        Get
            Return getSpec("Locale")
        End Get
        Set(ByVal value As String)
            setSpec("Locale", "Locale", value)
        End Set
    End Property

    Public Property DenySolutionAsBuilt As Boolean
        Get
            Return getSpec("DenySolutionAsBuilt") = "True"
        End Get
        Set(ByVal value As Boolean)
            setSpec("DenySolutionAsBuilt", "Deny Solution As Built", CStr(value))
        End Set
    End Property

    Public Property DenyAuthoritative As Boolean
        Get
            Return getSpec("DenyAuthoritative") = "True"
        End Get
        Set(ByVal value As Boolean)
            setSpec("DenyAuthoritative", "Deny Authoritative", CStr(value))
        End Set
    End Property

    ''' <summary>
    ''' Records the plug-in's id, the data source and the plug-in version. The plug-in is a
    ''' SynergyPlugin/ISynergyPlugin or any object with an Id property.
    ''' </summary>
    Public Sub updateSpecs(ByVal plugin As Object, ByVal strDatabaseSource As String, ByVal strPluginVersion As String)
        PluginID = PluginUtil.getPluginId(plugin)
        DatabaseSource = strDatabaseSource
        PluginVersion = strPluginVersion
    End Sub

    Private Function getSpec(ByVal strKey As String) As String
        Return CStr(GetChildNodeData(strKey, False))
    End Function

    Private Sub setSpec(ByVal strKey As String, ByVal strCaption As String, ByVal strValue As String)
        Dim node As MyPortfolioNode = FindChildNodeByType(strKey, False)
        If node Is Nothing Then
            node = New MyPortfolioNode With {.NodeType = strKey}
            AddChild(node)
        End If
        node.TextData = strValue
        node.Label = strCaption & ": " & strValue
    End Sub
End Class

''' <summary>
''' Root of one plug-in's saved data. Its NodeType is the plug-in id. The sections UserSelections
''' and Results are its children; Specifications and Model are kept beside the children.
''' </summary>
Public Class MyPortfolioDataRootNode
    Inherits MyPortfolioNode

    Private Const NODE_USER_SELECTIONS As String = "nodeUserSelections"
    Private Const NODE_RESULTS As String = "nodeResults"

    Private mLocation As MyPortfolioLocation

    Public Property Specifications As New MyPortfolioSpecifications
    Public Property UserSelections As MyPortfolioDataContainer
    Public Property Results As MyPortfolioDataContainer

    ''' <summary>
    ''' Model of the stored configuration, if the plug-in supplies one.
    ''' </summary>
    Public Property Model As DataSet

    Public Sub New()
        UserSelections = New MyPortfolioDataContainer With {.NodeType = NODE_USER_SELECTIONS, .Label = "User Selections"}
        Results = New MyPortfolioDataContainer With {.NodeType = NODE_RESULTS, .Label = "Results"}
        AddChild(UserSelections)
        AddChild(Results)
    End Sub

    ''' <summary>
    ''' Where the data is (or goes) in the portfolio: the location set last, otherwise the node
    ''' holding this one.
    ''' </summary>
    Public Property Location As MyPortfolioLocation
        Get
            If mLocation Is Nothing AndAlso Parent IsNot Nothing Then
                Return New MyPortfolioLocation(Parent)
            End If
            Return mLocation
        End Get
        Set(ByVal value As MyPortfolioLocation)
            mLocation = value
        End Set
    End Property

    Protected Overrides Sub writeXml(ByVal el As XmlElement)
        MyBase.writeXml(el)
        el.AppendChild(Specifications.toXmlElement(el.OwnerDocument))
        If Model IsNot Nothing Then
            Using sw As New StringWriter
                Model.WriteXml(sw, XmlWriteMode.WriteSchema)
                el.AppendChild(el.OwnerDocument.CreateElement("Model")).InnerText = sw.ToString()
            End Using
        End If
    End Sub

    Protected Overrides Sub readXml(ByVal el As XmlElement)
        Children.Clear()
        MyBase.readXml(el)
        Dim specs As MyPortfolioSpecifications = Children.OfType(Of MyPortfolioSpecifications)().FirstOrDefault()
        If specs IsNot Nothing Then
            Children.Remove(specs)
            specs.Parent = Nothing
            Specifications = specs
        End If
        UserSelections = CType(FindChildNodeByType(NODE_USER_SELECTIONS, False), MyPortfolioDataContainer)
        Results = CType(FindChildNodeByType(NODE_RESULTS, False), MyPortfolioDataContainer)
        Dim modelEl As XmlElement = el("Model")
        If modelEl IsNot Nothing Then
            Model = New DataSet
            Model.ReadXml(New StringReader(modelEl.InnerText), XmlReadMode.ReadSchema)
        End If
    End Sub
End Class
