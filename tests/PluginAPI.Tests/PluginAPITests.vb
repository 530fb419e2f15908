' Checks that the plug-in manager finds a concrete plug-in in the test folder and skips its
' abstract base. It also checks that a portfolio tree survives writing to XML and reading back
' through the node factory. That tree holds a solution with an appointment and a plug-in data root
' carrying a text node, a hidden byte node and a DataSet. A clone of the read data root is checked
' for id and location.
Imports System.Data
Imports com.galdalor.pelnevan.synergy.pluginAPI
Imports Xunit

''' <summary>
''' A plug-in for the manager to find in the test's own folder, below an abstract one it must skip.
''' </summary>
Public MustInherit Class AbstractTestPlugin
    Inherits SynergyPlugin
End Class

''' <summary>
''' Concrete plug-in the manager should instantiate; its ID constant is the key the tests look it up
''' by.
''' </summary>
Public Class TestPlugin
    Inherits AbstractTestPlugin

    Public Const ID As String = "tests.pluginapi.TestPlugin"

    Public Overrides Function getPluginId() As String
        Return ID
    End Function

    Public Overrides Function getPluginName() As String
        Return "Test Plugin"
    End Function

    ''' <summary>
    ''' The base SynergyForm is enough, since no form is opened here.
    ''' </summary>
    Public Overrides Function getFormType() As Type
        Return GetType(SynergyForm)
    End Function
End Class

Public Class PluginAPITests

    <Fact>
    Public Sub ManagerFindsPluginInApplicationFolder()
        Dim plugin As SynergyPlugin = SynergyPluginManager.findPlugin(TestPlugin.ID)

        Assert.NotNull(plugin)
        ' findPlugin returns the very instance the manager holds, not a new one.
        Assert.Same(plugin, SynergyPluginManager.getInstance().getPluginById(TestPlugin.ID))
        ' Exactly one loaded plug-in derives from AbstractTestPlugin, so the concrete class is
        ' loaded once and the abstract one is never instantiated.
        Assert.Single(SynergyPluginManager.getInstance().getPlugins(), Function(p) TypeOf p Is AbstractTestPlugin)
        Assert.Null(SynergyPluginManager.findPlugin("no.such.plugin"))
    End Sub

    <Fact>
    Public Sub PortfolioTreeSurvivesXmlRoundTrip()
        Dim factory As MyPortfolioNodeFactory = MyPortfolioNodeFactory.Instance
        Dim portfolio As MyPortfolioRoot = factory.createNewPortfolio()
        Dim solution As New MyPortfolioSolution With {.Label = "Customer A"}
        portfolio.AddChild(solution)
        solution.AddChild(New MyPortfolioAppointment With {.Label = "Review", .DateTime = New Date(2010, 5, 3, 14, 30, 0), .RemindMe = True})

        ' The data root is tied to the plug-in, and both its NodeType and Specifications.PluginID
        ' are later expected to equal TestPlugin.ID.
        Dim data As MyPortfolioDataRootNode = factory.createDataRootNode(New TestPlugin)
        data.Specifications.DatabaseSource = "db"
        ' The caption and value combine into the label "RAID Type: RAID-DP", while the data stays
        ' "RAID-DP".
        factory.createDataNode(data.UserSelections, "nodeRAIDType", MyPortfolioNode.ValueType.TEXT, "RAID Type", "RAID-DP", "RAID-DP")
        factory.createByteDataNode(data.UserSelections, "nodeSerializedData", 0, Nothing, "Serialized Data", New Byte() {1, 2, 3}).HideNode = True
        ' A one-table, one-row model is enough to show that the DataSet is serialized with the
        ' node.
        data.Model = New DataSet("Model")
        data.Model.Tables.Add("Disk").Columns.Add("Name")
        data.Model.Tables("Disk").Rows.Add("X")
        solution.AddChild(data)

        ' Writes the whole tree with toXML("") and rebuilds it with createNode, so everything
        ' below checks data that was read back.
        Dim read As MyPortfolioRoot = CType(factory.createNode(portfolio.toXML("")), MyPortfolioRoot)

        Dim readSolution As MyPortfolioSolution = CType(read.Children(0), MyPortfolioSolution)
        Dim appt As MyPortfolioAppointment = CType(readSolution.Children(0), MyPortfolioAppointment)
        Assert.Equal(New Date(2010, 5, 3, 14, 30, 0), appt.DateTime)
        Assert.True(appt.RemindMe)
        ' Child order survives the round trip: the appointment comes first and the data root
        ' second.
        Dim readData As MyPortfolioDataRootNode = CType(readSolution.Children(1), MyPortfolioDataRootNode)
        Assert.Equal(data.Id, readData.Id)
        Assert.Equal(TestPlugin.ID, readData.NodeType)
        Assert.Equal(TestPlugin.ID, readData.Specifications.PluginID)
        Assert.Equal("db", readData.Specifications.DatabaseSource)
        Assert.Equal("RAID Type: RAID-DP", readData.UserSelections.FindChildNodeByType("nodeRAIDType", False).Label)
        Assert.Equal("RAID-DP", readData.UserSelections.GetChildNodeData("nodeRAIDType", False))
        ' A recursive search is needed because the byte node sits under UserSelections, not
        ' directly under the data root.
        Dim bytes As MyPortfolioNode = readData.FindChildNodeByType("nodeSerializedData", True)
        Assert.Equal(New Byte() {1, 2, 3}, bytes.ByteData)
        Assert.True(bytes.HideNode)
        Assert.Same(readData.UserSelections, readData.Children(0))
        ' UserSelections comes back as the first of exactly two children.
        Assert.Equal(2, readData.Children.Count)
        Assert.Equal("X", readData.Model.Tables("Disk").Rows(0)(0))
        ' After reading, the data root's location points back to the solution that contains it.
        Assert.Same(readSolution, readData.Location.Node)

        ' A copy keeps id and location, so it can replace the original later.
        Dim copy As MyPortfolioDataRootNode = CType(factory.cloneNode(readData), MyPortfolioDataRootNode)
        ' The copy is detached from any parent.
        Assert.Null(copy.Parent)
        Assert.Equal(readData.Id, copy.Id)
        Assert.Same(readSolution, copy.Location.Node)
    End Sub

End Class
