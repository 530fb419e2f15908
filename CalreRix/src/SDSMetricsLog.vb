Public Class SDSMetricsLog

    Private Shared smlInstance As SDSMetricsLog = Nothing
    Private Shared lckLog As New Object
    Private Shared lckInstance As New Object

    ''' <summary>
    ''' Builds the single shared instance on first use; the lock ensures that concurrent first calls
    ''' create only one.
    ''' </summary>
    Public Shared ReadOnly Property Instance() As SDSMetricsLog
        Get
            SyncLock lckInstance
                If smlInstance Is Nothing Then
                    smlInstance = New SDSMetricsLog()
                End If
                Return smlInstance
            End SyncLock
        End Get
    End Property

    'Typical entry of metric ID + SDS_GLOBALS.CoreCustomerName and SDS_GLOBALS.CoreProjectName in parameters
    Public Shared Sub logSDSMetrics(ByVal metricsCode As Integer, ByVal companyName As String, ByVal projectName As String)
        ' Joins project before company, so company "CustA" with project "Proj1" gives
        ' "Proj1/CustA". It then passes the code and text to the plugin owner's LogMetrics without
        ' using the instance.
        Dim args  = projectName + "/" + companyName
        SDS_Globals.myPluginOwner.LogMetrics(metricsCode, args)
    End Sub

End Class
