Imports System.IO
Imports System.Text

''' <summary>
''' One INI file of "[Section]" headers and "key=value" lines. Like the Windows profile functions
''' it keeps nothing in memory: every Get reads the file and every Write or DeleteSection rewrites
''' it, so several IniFile objects on one path always agree. Section and key names ignore case.
''' </summary>
Public Class IniFile
    Private ReadOnly strFileName As String

    Public Sub New(ByVal strFileName As String)
        Me.strFileName = strFileName
    End Sub

    ''' <summary>
    ''' Sections in file order; a repeated section header adds to the first one, and a repeated
    ''' key keeps its last value. Lines before the first header and ';' comments are skipped.
    ''' </summary>
    Private Function readFile() As Dictionary(Of String, Dictionary(Of String, String))
        Dim dictFile As New Dictionary(Of String, Dictionary(Of String, String))(StringComparer.OrdinalIgnoreCase)
        Dim dictSection As Dictionary(Of String, String) = Nothing
        If File.Exists(strFileName) Then
            For Each strLine As String In File.ReadAllLines(strFileName)
                strLine = strLine.Trim()
                If strLine.StartsWith("[") AndAlso strLine.EndsWith("]") Then
                    Dim strSection As String = strLine.Substring(1, strLine.Length - 2).Trim()
                    If Not dictFile.TryGetValue(strSection, dictSection) Then
                        dictSection = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                        dictFile.Add(strSection, dictSection)
                    End If
                ElseIf dictSection IsNot Nothing AndAlso Not strLine.StartsWith(";") AndAlso strLine.IndexOf("="c) > 0 Then
                    Dim nEquals As Integer = strLine.IndexOf("="c)
                    dictSection(strLine.Substring(0, nEquals).Trim()) = strLine.Substring(nEquals + 1).Trim()
                End If
            Next
        End If
        Return dictFile
    End Function

    Private Sub writeFile(ByVal dictFile As Dictionary(Of String, Dictionary(Of String, String)))
        Dim sb As New StringBuilder
        For Each kvpSection As KeyValuePair(Of String, Dictionary(Of String, String)) In dictFile
            sb.AppendFormat("[{0}]{1}", kvpSection.Key, Environment.NewLine)
            For Each kvp As KeyValuePair(Of String, String) In kvpSection.Value
                sb.AppendFormat("{0}={1}{2}", kvp.Key, kvp.Value, Environment.NewLine)
            Next
            sb.AppendLine()
        Next
        File.WriteAllText(strFileName, sb.ToString())
    End Sub

    Public Function GetSectionNames() As List(Of String)
        Return New List(Of String)(readFile().Keys)
    End Function

    ''' <summary>
    ''' An unknown section gives an empty list.
    ''' </summary>
    Public Function GetSectionKeys(ByVal strSection As String) As List(Of String)
        Dim dictSection As Dictionary(Of String, String) = Nothing
        If readFile().TryGetValue(strSection, dictSection) Then
            Return New List(Of String)(dictSection.Keys)
        End If
        Return New List(Of String)
    End Function

    Public Function GetString(ByVal strSection As String, ByVal strKey As String, ByVal strDefault As String) As String
        Dim dictSection As Dictionary(Of String, String) = Nothing
        Dim strValue As String = Nothing
        If readFile().TryGetValue(strSection, dictSection) AndAlso dictSection.TryGetValue(strKey, strValue) Then
            Return strValue
        End If
        Return strDefault
    End Function

    ''' <summary>
    ''' A missing key or text that is not a whole number gives nDefault.
    ''' </summary>
    Public Function GetInteger(ByVal strSection As String, ByVal strKey As String, ByVal nDefault As Integer) As Integer
        Dim nValue As Integer
        If Integer.TryParse(GetString(strSection, strKey, Nothing), nValue) Then
            Return nValue
        End If
        Return nDefault
    End Function

    ''' <summary>
    ''' Reads "True"/"False" as written by WriteBoolean, or a number (non-zero is True).
    ''' Anything else gives bDefault.
    ''' </summary>
    Public Function GetBoolean(ByVal strSection As String, ByVal strKey As String, ByVal bDefault As Boolean) As Boolean
        Dim strValue As String = GetString(strSection, strKey, Nothing)
        Dim bValue As Boolean
        Dim nValue As Integer
        If Boolean.TryParse(strValue, bValue) Then
            Return bValue
        ElseIf Integer.TryParse(strValue, nValue) Then
            Return nValue <> 0
        End If
        Return bDefault
    End Function

    Public Sub WriteString(ByVal strSection As String, ByVal strKey As String, ByVal strValue As String)
        Dim dictFile As Dictionary(Of String, Dictionary(Of String, String)) = readFile()
        Dim dictSection As Dictionary(Of String, String) = Nothing
        If Not dictFile.TryGetValue(strSection, dictSection) Then
            dictSection = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            dictFile.Add(strSection, dictSection)
        End If
        dictSection(strKey) = strValue
        writeFile(dictFile)
    End Sub

    Public Sub WriteInteger(ByVal strSection As String, ByVal strKey As String, ByVal nValue As Integer)
        WriteString(strSection, strKey, nValue.ToString())
    End Sub

    Public Sub WriteBoolean(ByVal strSection As String, ByVal strKey As String, ByVal bValue As Boolean)
        WriteString(strSection, strKey, bValue.ToString())
    End Sub

    Public Sub DeleteSection(ByVal strSection As String)
        Dim dictFile As Dictionary(Of String, Dictionary(Of String, String)) = readFile()
        If dictFile.Remove(strSection) Then
            writeFile(dictFile)
        End If
    End Sub
End Class
