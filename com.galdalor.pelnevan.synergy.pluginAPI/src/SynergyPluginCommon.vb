Imports SynergyPluginAPI.com.galdalor.sepo.synergy.plugin.interfaces

Public Class SynergyPluginCommon

    ''' <summary>
    ''' Shared, so every caller reads one common adapter, which stays Nothing until the setter runs.
    ''' </summary>
    Private Shared theLicensingAdapter As com.galdalor.pelnevan.synergy.common.LicensingAdaptor = Nothing

    Shared Property Licensing() As com.galdalor.pelnevan.synergy.common.LicensingAdaptor
        Set(licensingAdapter As com.galdalor.pelnevan.synergy.common.LicensingAdaptor)
            ' Each assignment replaces any earlier adapter, Nothing included.
            theLicensingAdapter = licensingAdapter
        End Set
        Get
            Return theLicensingAdapter
        End Get
    End Property
End Class
