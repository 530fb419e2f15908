Imports System.IO
Imports System.Web
Imports System.Xml
Imports com.galdalor.pelnevan.synergy.common
Imports com.galdalor.pelnevan.synergy.bootstrap

''' <summary>
''' Holds one server reply. It is built only after the reply's Hash has been checked against its
''' Data, and it can be loaded from or saved to a file under DataDirectory.
''' </summary>
Public Class SynergyMetricsResponse
    Private Const ResponseFileName As String = "SynergyMetricsResponse.dat"
    ''' <summary>
    ''' The full reply text exactly as received. saveToDefaultFile writes it back as-is, so
    ''' loading the saved file later runs the same hash check again.
    ''' </summary>
    Private strEncodedData As String
    Private strHashValue As String
    Private strActivationKey As String
    Private strUserName As String
    Private strLoginName As String
    Private strUserType As String
    Private lstEntitlements As New List(Of String)
    Private strEnvDump As String
    Private lstLicenseKeys As New List(Of String)
    Private lstRevokedKeys As New List(Of String)
    Private strStatusCode As String
    Private strStatusMessage As String
    ''' <summary>
    ''' Set from the TimeStamp element as seconds after 1970-01-01 UTC. It keeps DateTime's
    ''' default value when that element is missing or does not parse.
    ''' </summary>
    Private dateTimeStamp As DateTime
    Public ReadOnly Property HashValue As String
        Get
            Return Me.strHashValue
        End Get
    End Property
    Public ReadOnly Property ActivationKey As String
        Get
            Return Me.strActivationKey
        End Get
    End Property
    Public ReadOnly Property UserName As String
        Get
            Return Me.strUserName
        End Get
    End Property
    Public ReadOnly Property LoginName As String
        Get
            Return Me.strLoginName
        End Get
    End Property
    Public ReadOnly Property UserType As String
        Get
            Return Me.strUserType
        End Get
    End Property
    Public ReadOnly Property EnvDump As String
        Get
            Return Me.strEnvDump
        End Get
    End Property
    Public ReadOnly Property Entitlements As List(Of String)
        Get
            Return Me.lstEntitlements
        End Get
    End Property
    Public ReadOnly Property LicenseKeys As List(Of String)
        Get
            Return Me.lstLicenseKeys
        End Get
    End Property
    Public ReadOnly Property RevokedKeys As List(Of String)
        Get
            Return Me.lstRevokedKeys
        End Get
    End Property
    Public ReadOnly Property StatusCode As String
        Get
            Return Me.strStatusCode
        End Get
    End Property
    Public ReadOnly Property StatusMessage As String
        Get
            Return Me.strStatusMessage
        End Get
    End Property
    Public ReadOnly Property TimeStamp As DateTime
        Get
            Return Me.dateTimeStamp
        End Get
    End Property

    ''' <summary>
    ''' Path.Combine gives the same path that saveToDefaultFile builds with String.Format and
    ''' the separator character.
    ''' </summary>
    Public Shared ReadOnly Property DefaultFileName As String
        Get
            Dim ss As SynergySettings = SynergySettings.Instance()
            Return Path.Combine(ss.DataDirectory, ResponseFileName)
        End Get
    End Property

    ''' <summary>
    ''' The file is replaced with an empty one rather than left missing. An existing file stops
    ''' createFromDefaultFile from migrating from OldDataDirectory, and loading empty text makes
    ''' LoadXml throw, which yields Nothing.
    ''' </summary>
    Public Shared Sub deleteDefaultFile()
        Dim strFileName As Object = DefaultFileName()
        If File.Exists(CType(strFileName, String)) Then
            Try
                File.Delete(CType(strFileName, String))
                File.Create(CType(strFileName, String)).Close()
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Migrates the reply file from OldDataDirectory the same way the metrics log is migrated.
    ''' If the copy fails, it reads the old file directly; if neither file exists, the missing
    ''' path makes createFromFile return Nothing.
    ''' </summary>
    Public Shared Function createFromDefaultFile() As SynergyMetricsResponse
        Dim strFileName As Object = DefaultFileName()
        If Not File.Exists(CType(strFileName, String)) Then
            Dim ss As SynergySettings = SynergySettings.Instance()
            Dim strOldFileName As String = Path.Combine(ss.OldDataDirectory, ResponseFileName)
            If File.Exists(strOldFileName) Then
                Try
                    File.Copy(strOldFileName, CType(strFileName, String))
                    If (File.Exists(CType(strFileName, String))) Then
                        File.Delete(strOldFileName)
                    End If
                Catch
                End Try
                If Not File.Exists(CType(strFileName, String)) Then
                    strFileName = strOldFileName
                End If
            End If
        End If
        Return SynergyMetricsResponse.createFromFile(CType(strFileName, String))
    End Function

    ''' <summary>
    ''' Reads the whole file as text and parses it. A null name gives Nothing, and any open,
    ''' read or parse exception also gives Nothing.
    ''' </summary>
    Public Shared Function createFromFile(ByVal strFileName As String) As SynergyMetricsResponse
        Dim snr As SynergyMetricsResponse = Nothing

        If strFileName IsNot Nothing Then
            Try
                Dim fs As FileStream = New FileStream(strFileName, FileMode.Open, FileAccess.Read, FileShare.Read)
                Dim sr As StreamReader = New StreamReader(fs)
                Dim strData As String = sr.ReadToEnd()
                sr.Close()
                snr = SynergyMetricsResponse.createFromString(strData)
            Catch ex As Exception
                snr = Nothing
            End Try
        End If

        Return snr
    End Function

    ''' <summary>
    ''' Returns Nothing for malformed XML, a missing Hash or Data element, or a failed hash
    ''' check, because every exception is swallowed here.
    ''' </summary>
    Public Shared Function createFromString(ByVal strData As String) As SynergyMetricsResponse
        Dim retResponse As SynergyMetricsResponse = Nothing
        Try
            Dim xmlDoc As XmlDocument = New XmlDocument()
            ' With no resolver, LoadXml does not fetch external DTDs or entities referenced by
            ' the reply.
            xmlDoc.XmlResolver = Nothing
            xmlDoc.LoadXml(strData)
            retResponse = SynergyMetricsResponse.createFromXML(xmlDoc)
            If retResponse IsNot Nothing Then
                ' Stored only after validation succeeds, so saveToDefaultFile writes text that
                ' already passed the check.
                retResponse.strEncodedData = strData
            End If
        Catch ex As Exception

        End Try

        Return retResponse
    End Function


    ''' <summary>
    ''' Expects a root element with Hash and Data children. Hash is URL-decoded into bytes and
    ''' checked against the Data text, which is still URL-encoded, by
    ''' Crypto.validateHashFromCCL. Only when that check passes is Data parsed into a new
    ''' response.
    ''' </summary>
    Private Shared Function createFromXML(ByVal xmlDoc As XmlDocument) As SynergyMetricsResponse
        Dim returnResponse As SynergyMetricsResponse = Nothing
        If xmlDoc IsNot Nothing Then
            Dim xmlRoot As XmlNode = xmlDoc.DocumentElement
            Dim strHash As String = modXmlUtil.Get_Child_Element_Text(xmlRoot, "Hash", False)
            Dim strData As String = modXmlUtil.Get_Child_Element_Text(xmlRoot, "Data", False)

            If strHash IsNot Nothing And strData IsNot Nothing Then
                Dim arrHash As Byte() = HttpUtility.UrlDecodeToBytes(strHash)
                If com.galdalor.pelnevan.synergy.bootstrap.Crypto.Instance().validateHashFromCCL(strData, arrHash) Then

                    returnResponse = New SynergyMetricsResponse
                    returnResponse.parseData(strData)
                End If
            End If
        End If
        Return returnResponse
    End Function

    Public Sub saveToDefaultFile()
        Dim strFileName As String = String.Format("{0}{1}{2}", SynergySettings.Instance.DataDirectory, System.IO.Path.DirectorySeparatorChar, ResponseFileName)

        Dim fsWrite As FileStream = New FileStream(strFileName, FileMode.Create, FileAccess.Write, FileShare.None)
        Dim writer As StreamWriter = New StreamWriter(fsWrite)
        writer.Write(Me.strEncodedData)
        writer.Close()
    End Sub


    ''' <summary>
    ''' Data holds a URL-encoded XML document. It is decoded and parsed, and each field is read
    ''' from the children of its root element.
    ''' </summary>
    Public Sub parseData(ByVal strEncData As String)
        If strEncData IsNot Nothing Then
            Dim strData As String = HttpUtility.UrlDecode(strEncData)
            Dim xmlDoc As XmlDocument = New XmlDocument()
            xmlDoc.XmlResolver = Nothing
            xmlDoc.LoadXml(strData)
            Dim xmlRoot As XmlNode = xmlDoc.DocumentElement

            Me.strActivationKey = modXmlUtil.Get_Child_Element_Text(xmlRoot, "ActivationKey", False)
            Me.strUserName = modXmlUtil.Get_Child_Element_Text(xmlRoot, "UserName", False)
            Me.strLoginName = modXmlUtil.Get_Child_Element_Text(xmlRoot, "LoginName", False)
            Me.strUserType = modXmlUtil.Get_Child_Element_Text(xmlRoot, "UserType", False)
            Me.strEnvDump = modXmlUtil.Get_Child_Element_Text(xmlRoot, "EnvDump", False)
            Try
                ' EnvDump is URL-decoded a second time, after the decode of the whole
                ' document. If that throws, the once-decoded text is kept.
                Me.strEnvDump = HttpUtility.UrlDecode(Me.strEnvDump)
            Catch ex As Exception
            End Try

            ' These XPath paths are relative to the root: Entitlement elements sit inside an
            ' Entitlements child, while LicenseKey and RevokedKey are repeated direct children
            ' of the root.
            Dim arrNodes As XmlNodeList = xmlRoot.SelectNodes("Entitlements/Entitlement")
            ' Each list is cleared before it is filled, so parsing again replaces the earlier
            ' entries instead of adding to them.
            Me.lstEntitlements.Clear()

            For Each xn As XmlNode In arrNodes
                Dim strEntitlement As String = xn.InnerText.Trim()

                ' Entries that are empty after trimming are dropped, so whitespace-only
                ' elements never reach the lists.
                If strEntitlement.Length > 0 Then
                    Me.lstEntitlements.Add(strEntitlement)
                End If
            Next

            arrNodes = xmlRoot.SelectNodes("LicenseKey")
            Me.lstLicenseKeys.Clear()

            For Each xn As XmlNode In arrNodes
                Dim strLicenseKey As String = xn.InnerText.Trim()

                If strLicenseKey.Length > 0 Then
                    Me.lstLicenseKeys.Add(strLicenseKey)
                End If
            Next


            arrNodes = xmlRoot.SelectNodes("RevokedKey")
            Me.lstRevokedKeys.Clear()

            For Each xn As XmlNode In arrNodes
                Dim strLicenseKey As String = xn.InnerText.Trim()

                If strLicenseKey.Length > 0 Then
                    Me.lstRevokedKeys.Add(strLicenseKey)
                End If
            Next

            Me.strStatusCode = modXmlUtil.Get_Child_Element_Text(xmlRoot, "StatusCode", False)
            Me.strStatusMessage = modXmlUtil.Get_Child_Element_Text(xmlRoot, "StatusMessage", False)
            Dim strTimeStamp As String = modXmlUtil.Get_Child_Element_Text(xmlRoot, "TimeStamp", False)
            Dim timeStamp As Integer = 0
            ' For example, "86400" becomes 1970-01-02 00:00 UTC. Text that is not a number, or
            ' is outside the Integer range, fails TryParse and leaves TimeStamp unchanged.
            If Integer.TryParse(strTimeStamp, timeStamp) Then
                Dim dtZero As DateTime = New DateTime(1970, 1, 1, 0, 0, 0, DateTimeKind.Utc)
                Me.dateTimeStamp = dtZero.AddSeconds(timeStamp)
            End If
        End If

    End Sub

End Class
