Imports com.galdalor.pelnevan.synergy.common

''' <summary>
''' Counts how long the application has run and how much of that time the user was idle.
''' getMetricsValue reports total seconds, active seconds and idle seconds, tab-separated, as
''' SynergyFramework.shutdown logs them.
''' </summary>
Public Class UsageTimeCounter

    Private timeStarted As DateTime = DateTime.Now
    ''' <summary>
    ''' When the current idle period began; meaningful only while bIdle is True.
    ''' </summary>
    Private timeIdleStarted As DateTime = DateTime.Now
    Private bIdle As Boolean = False
    Private nTotalIdleSeconds As Long = 0

    ''' <summary>
    ''' Starts counting from now, in the given idle state.
    ''' </summary>
    Public Sub start(ByVal bStartIdle As Boolean)
        timeStarted = DateTime.Now
        timeIdleStarted = timeStarted
        nTotalIdleSeconds = 0
        bIdle = bStartIdle
    End Sub

    Public ReadOnly Property IsIdle() As Boolean
        Get
            Return bIdle
        End Get
    End Property

    ''' <summary>
    ''' Idle seconds of the finished idle periods plus the current one.
    ''' </summary>
    Public ReadOnly Property TotalIdleTime() As Long
        Get
            If bIdle Then
                Return nTotalIdleSeconds + TimeUtil.getElapsedSeconds(timeIdleStarted)
            End If
            Return nTotalIdleSeconds
        End Get
    End Property

    ''' <summary>
    ''' Records a change of state and returns True when the state really changed. An idle period
    ''' is taken to have begun nIdleSeconds before the change was noticed.
    ''' </summary>
    Public Function handleIdleChanged(ByVal bNowIdle As Boolean, ByVal nIdleSeconds As Long) As Boolean
        If bNowIdle = bIdle Then
            Return False
        End If

        If bNowIdle Then
            timeIdleStarted = DateTime.Now.AddSeconds(-nIdleSeconds)
            If timeIdleStarted < timeStarted Then
                timeIdleStarted = timeStarted
            End If
        Else
            nTotalIdleSeconds += TimeUtil.getElapsedSeconds(timeIdleStarted)
        End If
        bIdle = bNowIdle

        Return True
    End Function

    ''' <summary>
    ''' "total{tab}active{tab}idle" in whole seconds.
    ''' </summary>
    Public Function getMetricsValue() As String
        Dim nTotal As Long = TimeUtil.getElapsedSeconds(timeStarted)
        Dim nIdle As Long = Math.Min(TotalIdleTime, nTotal)
        Return String.Format("{1}{0}{2}{0}{3}", ControlChars.Tab, nTotal, nTotal - nIdle, nIdle)
    End Function

End Class
