Namespace Global.com.galdalor.pelnevan.synergy.database

    ''' <summary>
    ''' An entry of a plug-in's list or combo box that carries a node of the hardware data. It shows
    ''' strText when given, else the "text" child of an XML node, else the node's own text.
    ''' </summary>
    Public Class SynergyDataItem
        Private ReadOnly node As Object
        Private ReadOnly strText As String

        Public Sub New(ByVal node As Object, Optional ByVal strText As String = Nothing)
            Me.node = node
            Me.strText = strText
        End Sub

        Public Function GetNode() As Object
            Return node
        End Function

        Public Overrides Function ToString() As String
            If strText IsNot Nothing Then Return strText
            If TypeOf node Is XmlNode Then Return common.modXmlUtil.Get_Child_Element_Text(CType(node, XmlNode), "text", False)
            Return If(node Is Nothing, String.Empty, node.ToString())
        End Function
    End Class

End Namespace
