Imports System.IO

''' <summary>
''' Helpers for plug-ins and for this API.
''' </summary>
Public Class PluginUtil

    ''' <summary>
    ''' Asks for a file name and writes the node's tree there as indented XML.
    ''' </summary>
    Public Shared Sub exportToXML(ByVal node As MyPortfolioNode, ByVal strTitle As String)
        Using dlg As New SaveFileDialog With {.Title = strTitle, .Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*", .DefaultExt = "xml", .AddExtension = True}
            If dlg.ShowDialog() = DialogResult.OK Then
                File.WriteAllText(dlg.FileName, node.toXML("  "))
            End If
        End Using
    End Sub

    ' A plug-in is either one of this API (ISynergyPlugin) or one of the newer hosts, which has Id,
    ' Name and Version properties; those are read late bound.

    Friend Shared Function getPluginId(ByVal plugin As Object) As String
        If TypeOf plugin Is ISynergyPlugin Then Return CType(plugin, ISynergyPlugin).getPluginId()
        Return plugin.Id
    End Function

    Friend Shared Function getPluginName(ByVal plugin As Object) As String
        If TypeOf plugin Is ISynergyPlugin Then Return CType(plugin, ISynergyPlugin).getPluginName()
        Return plugin.Name
    End Function

    Friend Shared Function getPluginVersion(ByVal plugin As Object) As String
        If TypeOf plugin Is ISynergyPlugin Then Return CType(plugin, ISynergyPlugin).getPluginVersion().ToString()
        Return plugin.Version.ToString()
    End Function

End Class
