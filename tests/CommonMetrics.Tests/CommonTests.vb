' Exercises the shared singletons SynergySettings, TimeUtil and LoginUtil: a settings save and
' load round trip, conversion to Unix seconds, and how entitlement strings become states for each
' user type. The settings case keeps its keys under its own prefix, "CommonMetricsTests".
Imports com.galdalor.pelnevan.synergy.common
Imports Xunit

Public Class CommonTests
    <Fact>
    Public Sub SettingsRoundTripTypesValuesByKeyPrefix()
        Dim ss As SynergySettings = SynergySettings.Instance
        ss.setValue("CommonMetricsTests", "bFlag", True)
        ss.setValue("CommonMetricsTests", "nCount", 42)
        ss.setValue("CommonMetricsTests", "Width", 7)
        ss.setValue("CommonMetricsTests", "strName", "a=b")
        ss.save()
        ' Changing nCount after save and before load proves that load puts the saved values back
        ' over the ones in memory: 1 must read as 42 again.
        ss.setValue("CommonMetricsTests", "nCount", 1)
        ss.load()
        Assert.Equal(True, ss.getValue("CommonMetricsTests", "bFlag"))
        Assert.Equal(42, ss.getValue("CommonMetricsTests", "nCount"))
        ' Width has no b or n prefix, so its 7 comes back as the string "7", while bFlag and
        ' nCount keep their Boolean and Integer types.
        Assert.Equal("7", ss.getValue("CommonMetricsTests", "Width"))
        Assert.Equal("a=b", ss.getValue("CommonMetricsTests", "strName"))
    End Sub

    <Fact>
    Public Sub UnixTimeCountsFrom1970Utc()
        ' One day after the epoch, midnight 2 January 1970 UTC, is 86400 seconds.
        Assert.Equal(86400, TimeUtil.convertToUnixTime(New Date(1970, 1, 2, 0, 0, 0, DateTimeKind.Utc)))
        ' The two-second range allows for the clock moving on between the two reads.
        Assert.InRange(TimeUtil.getUnixTime() - CLng((Date.UtcNow - New Date(1970, 1, 1)).TotalSeconds), -2, 2)
    End Sub

    <Fact>
    Public Sub EntitlementDatesAndPoisonPill()
        Dim lu As LoginUtil = LoginUtil.Instance
        ' Entries are "name" or "name:yyyyMMdd". The assertions below show that names are trimmed
        ' and matched without regard to case, that a date expires at 23:59:59 that day, and that a
        ' past or malformed date ("2024") counts as expired.
        lu.setUserTypeAndEntitlements("customer", New List(Of String) From {"synergy_base:20991231", " Plugin_A ", "old:20000101", "bad:2024"})
        Assert.Equal(LoginUtil.UserType.CUSTOMER, lu.Type)
        Assert.Equal(LoginUtil.EntitlementState.VALID, lu.getEntitlementState("plugin_a"))
        Assert.Equal(New Date(2099, 12, 31, 23, 59, 59), lu.getEntitlementExpiration("synergy_base"))
        Assert.Equal(LoginUtil.EntitlementState.EXPIRED, lu.getEntitlementState("old"))
        Assert.Equal(LoginUtil.EntitlementState.EXPIRED, lu.getEntitlementState("bad"))

        lu.setUserTypeAndEntitlements("Customer", New List(Of String) From {"plugin_a"})
        ' Without synergy_base, even a granted plug-in entitlement is NOBASE.
        Assert.Equal(LoginUtil.EntitlementState.NOBASE, lu.getEntitlementState("plugin_a"))

        lu.setUserTypeAndEntitlements("Employee", New List(Of String) From {"SYNERGY_NONE"})
        ' SYNERGY_NONE marks synergy_base as POISON and leaves every other entitlement invalid.
        Assert.Equal(LoginUtil.EntitlementState.POISON, lu.getEntitlementState("synergy_base"))
        Assert.False(lu.isEntitlemntValid("synergy_sdsadv"))
    End Sub
End Class
