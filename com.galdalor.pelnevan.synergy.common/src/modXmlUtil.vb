Imports System.Globalization
Imports System.IO
Imports System.IO.Compression
Imports System.Text
Imports System.Web
Imports System.Xml

''' <summary>
''' XML helpers shared by the framework, the metrics and the plug-ins: child-element text, the
''' GZip-compressed XML files used for portfolios, and showing XML in a browser control.
''' </summary>
Public Module modXmlUtil
    ''' <summary>
    ''' en-US number format, used to read and write numbers in XML whatever the user's locale.
    ''' </summary>
    Public ReadOnly fmtEnUs As NumberFormatInfo = CultureInfo.GetCultureInfo("en-US").NumberFormat

    ''' <summary>
    ''' Text of the first child matching strName (an XPath relative to node), or Nothing when the
    ''' node or the child is missing. With bBlankIsNull, empty text also gives Nothing.
    ''' </summary>
    Public Function Get_Child_Element_Text(ByVal node As XmlNode, ByVal strName As String, ByVal bBlankIsNull As Boolean) As String
        Dim strValue As String = Nothing
        If node IsNot Nothing Then
            Dim xNode As XmlNode = node.SelectSingleNode(strName)
            If xNode IsNot Nothing Then
                strValue = xNode.InnerText
                If bBlankIsNull And strValue.Length < 1 Then
                    strValue = Nothing
                End If
            End If
        End If
        Return strValue
    End Function

    ''' <summary>
    ''' Writes the XML text as UTF-8 through GZip, replacing the file.
    ''' </summary>
    Public Sub Save_Zipped_XML(ByVal strFileName As String, ByVal strXml As String)
        Using fs As New FileStream(strFileName, FileMode.Create, FileAccess.Write), zip As New GZipStream(fs, CompressionMode.Compress)
            Dim arrData As Byte() = Encoding.UTF8.GetBytes(strXml)
            zip.Write(arrData, 0, arrData.Length)
        End Using
    End Sub

    ''' <summary>
    ''' Reads a file written by Save_Zipped_XML. A missing, empty or damaged file throws.
    ''' </summary>
    Public Function Load_Zipped_XML(ByVal strFileName As String) As XmlDocument
        Dim xmlDoc As New XmlDocument
        xmlDoc.XmlResolver = Nothing
        Using fs As New FileStream(strFileName, FileMode.Open, FileAccess.Read, FileShare.Read), zip As New GZipStream(fs, CompressionMode.Decompress)
            xmlDoc.Load(zip)
        End Using
        Return xmlDoc
    End Function

    ''' <summary>
    ''' Shows the XML text, HTML-encoded, as preformatted text in the browser control.
    ''' </summary>
    Public Sub SetWebBrowserXML(ByVal wb As WebBrowser, ByVal strXml As String)
        wb.DocumentText = String.Format("<html><body><pre>{0}</pre></body></html>", HttpUtility.HtmlEncode(strXml))
    End Sub
End Module
