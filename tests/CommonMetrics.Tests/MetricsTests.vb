' Checks that a logged metric becomes one tab-separated line at the end of SynergyMetrics.dat, and
' that SynergyMetricsResponse parses a URL-encoded XML reply into its lists, user type,
' environment dump and time stamp. A reply whose hash does not check out yields Nothing.
Imports System.IO
Imports System.Web
Imports com.galdalor.pelnevan.synergy.metrics
Imports Xunit

Public Class MetricsTests
    <Fact>
    Public Sub LogAppendsTabSeparatedLineToMetricsFile()
        Dim strFile As String = SynergyMetricsLog.Instance.FileName
        Assert.Equal("SynergyMetrics.dat", Path.GetFileName(strFile))
        Assert.True(SynergyMetricsLog.logData("test.id", MetricCode.CustomPluginMetric, 3, "data"))
        Dim strLast As String = File.ReadAllLines(strFile).Last()
        ' Only the end of the line is checked: id, the metric code written as its number 7, the
        ' count 3, and the data. Any leading fields are not checked.
        Assert.EndsWith(vbTab & "test.id" & vbTab & "7" & vbTab & "3" & vbTab & "data", strLast)
    End Sub

    <Fact>
    Public Sub ResponseParsesListsAndTimeStamp()
        Dim strXml As String = "<Data><UserType>Partner</UserType><EnvDump>HTTP_MAIL%3A+a%40b</EnvDump>" &
            "<Entitlements><Entitlement> synergy_base </Entitlement><Entitlement> </Entitlement></Entitlements>" &
            "<LicenseKey>K1</LicenseKey><LicenseKey>K2</LicenseKey><RevokedKey>R1</RevokedKey><TimeStamp>86400</TimeStamp></Data>"
        Dim smr As New SynergyMetricsResponse
        smr.parseData(HttpUtility.UrlEncode(strXml))
        ' Entitlement text is trimmed, and an element that is blank once trimmed is dropped, so
        ' two elements give one entry.
        Assert.Equal({"synergy_base"}, smr.Entitlements)
        Assert.Equal({"K1", "K2"}, smr.LicenseKeys)
        Assert.Equal({"R1"}, smr.RevokedKeys)
        Assert.Equal("Partner", smr.UserType)
        ' EnvDump is URL-encoded a second time inside the XML, so it is decoded once more: "%3A+"
        ' reads ": ".
        Assert.Equal("HTTP_MAIL: a@b", smr.EnvDump)
        ' TimeStamp holds Unix seconds and is read as UTC: 86400 gives 2 January 1970.
        Assert.Equal(New DateTime(1970, 1, 2, 0, 0, 0, DateTimeKind.Utc), smr.TimeStamp)
    End Sub

    <Fact>
    Public Sub UnsignedReplyIsRejected()
        ' createFromString must refuse a reply whose Hash does not match its Data, returning
        ' Nothing rather than a parsed response.
        Assert.Null(SynergyMetricsResponse.createFromString("<R><Hash>AAAA</Hash><Data>%3CData%2F%3E</Data></R>"))
    End Sub
End Class
