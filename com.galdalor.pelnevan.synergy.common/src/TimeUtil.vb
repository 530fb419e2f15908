Public Class TimeUtil
    Private Shared dateUnixOrigin As Date = New Date(1970, 1, 1, 0, 0, 0, DateTimeKind.Utc)

    ''' <summary>
    ''' Counts whole seconds from dateStart to local now, rounded down, so 2.9 seconds gives 2
    ''' and a future dateStart gives a negative count.
    ''' </summary>
    Shared Function getElapsedSeconds(ByVal dateStart As Date) As Long
        Dim lSeconds As Long = System.Math.Floor((Date.Now - dateStart).TotalSeconds)
        Return lSeconds
    End Function
    Shared Function getElapsedMilliseconds(ByVal dateStart As Date) As Object
        Dim lMilliseconds As Long = System.Math.Floor((Date.Now - dateStart).TotalMilliseconds)
        Return lMilliseconds
    End Function
    Shared Function getUnixTime() As Int32
        Dim nUnixTime As Int32 = System.Math.Floor((Date.UtcNow - dateUnixOrigin).TotalSeconds)
        Return nUnixTime
    End Function
    Shared Function convertToUnixTime(ByVal theDate As Date) As Int32
        ' The date is converted to UTC before subtracting, so local and UTC inputs for the
        ' same instant give the same number.
        Dim nUnixTime As Int32 = System.Math.Floor((theDate.ToUniversalTime - dateUnixOrigin).TotalSeconds)
        Return nUnixTime
    End Function
    Shared Function convertFromUnixTime(ByVal nUnixTime As Int32) As Date
        ' The origin plus the seconds is treated as UTC, then shifted to local time.
        Dim theDate As Date = dateUnixOrigin.AddSeconds(nUnixTime).ToLocalTime
        Return theDate
    End Function
End Class
