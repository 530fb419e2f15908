Imports com.galdalor.pelnevan.synergy.bootstrap
Imports com.galdalor.pelnevan.synergy.common
Imports System.IO

Public Class SynergyMetricsLog
    ''' <summary>
    ''' Joined to the settings DataDirectory by initLogFile; the same name is also looked for in
    ''' OldDataDirectory when the current file is missing.
    ''' </summary>
    Private Const MetricsFileName As String = "SynergyMetrics.dat"
    ''' <summary>
    ''' Placeholder 0 is the field separator and 1 to 5 are time, ID, code, sub code and data,
    ''' so log("X", 5) at time T writes "T&lt;tab&gt;X&lt;tab&gt;5&lt;tab&gt;0&lt;tab&gt;" with
    ''' a trailing tab, because the data is empty.
    ''' </summary>
    Private Const strMetricRecordFormat As String = "{1}{0}{2}{0}{3}{0}{4}{0}{5}"
    ''' <summary>
    ''' Shared, so clearLog and log calls are serialized across every instance and thread, and a
    ''' clear can never run in the middle of an append.
    ''' </summary>
    Private Shared lckLog As Object = New Object
    Private dateOrigin As Date
    Private strFileName As String
    Private Shared lckInstance As Object = New Object
    ''' <summary>
    ''' Created lazily by Instance; every caller shares this one object and its file name.
    ''' </summary>
    Private Shared smlInstance As SynergyMetricsLog = Nothing

    Public Shared ReadOnly Property Instance As SynergyMetricsLog
        Get
            ' The check and the creation sit inside one lock, so two threads that both see
            ' Nothing still end up with a single instance.
            SyncLock lckInstance
                If smlInstance Is Nothing Then
                    smlInstance = New SynergyMetricsLog
                End If
                Return smlInstance
            End SyncLock
        End Get
    End Property

    Private Sub New()
        initLogFile()
    End Sub

    Public ReadOnly Property FileName As String
        Get
            Return Me.strFileName
        End Get
    End Property

    ''' <summary>
    ''' Moves a log left in OldDataDirectory into DataDirectory by copying first and deleting
    ''' the old file only once the copy exists. If anything throws, the error is swallowed and
    ''' the old file stays where it was.
    ''' </summary>
    Private Sub initLogFile()
        Dim ss As SynergySettings = SynergySettings.Instance

        Me.strFileName = String.Format("{0}{1}{2}", ss.DataDirectory, System.IO.Path.DirectorySeparatorChar, MetricsFileName)

        If Not File.Exists(Me.FileName) Then
            Dim strOldFileName As String = String.Format("{0}{1}{2}", ss.OldDataDirectory, System.IO.Path.DirectorySeparatorChar, MetricsFileName)
            If File.Exists(strOldFileName) Then
                Try
                    File.Copy(strOldFileName, Me.FileName)
                    If (File.Exists(Me.FileName)) Then
                        File.Delete(strOldFileName)
                    End If
                Catch
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns False only when File.Delete throws. A file that is already gone is no error for
    ''' File.Delete, so that case still returns True.
    ''' </summary>
    Public Function clearLog() As Boolean
        Dim bReturn As Boolean = False
        SyncLock lckLog
            Try
                File.Delete(Me.strFileName)
                bReturn = True
            Catch ex As Exception
            End Try
        End SyncLock

        Return bReturn
    End Function

    ''' <summary>
    ''' Appends one tab-separated record per call and returns True once it is written. Any
    ''' exception, from the path or the stream, gives False, and the caller is not told why.
    ''' </summary>
    Public Function log(ByVal strID As String, ByVal nCode As Integer, Optional nSubCode As Integer = 0, Optional strData As String = "") As Boolean
        Dim bReturn As Boolean = False
        SyncLock lckLog
            Try
                ' Append mode creates the file when it is missing, and FileShare.Read lets
                ' other readers open the log while this write is in progress.
                Dim fsLog As FileStream = New FileStream(Me.strFileName, FileMode.Append, FileAccess.Write, FileShare.Read)
                If fsLog IsNot Nothing Then
                    Dim swLog As StreamWriter = New StreamWriter(fsLog)
                    If swLog IsNot Nothing Then
                        ' New Object(5) makes six elements, indices 0 to 5, one for each
                        ' placeholder in strMetricRecordFormat.
                        Dim data As Object() = New Object(5) {ControlChars.Tab, TimeUtil.getUnixTime(), strID, nCode, nSubCode, strData}
                        Dim strLogEntry As String = String.Format(strMetricRecordFormat, data)
                        swLog.WriteLine(strLogEntry)
                        ' Closing the writer flushes the line and also closes fsLog beneath
                        ' it.
                        swLog.Close()
                        bReturn = True
                    End If
                End If
            Catch ex As Exception
            End Try
        End SyncLock

        Return bReturn
    End Function

    ''' <summary>
    ''' Shared shortcut that routes to the single shared instance, so callers need no reference
    ''' to the log.
    ''' </summary>
    Public Shared Function logData(ByVal strID As String, ByVal nCode As Integer, Optional nSubCode As Integer = 0, Optional strData As String = "") As Boolean
        Return Instance().log(strID, nCode, nSubCode, strData)
    End Function
End Class
