''' <summary>
''' Auto-implemented properties with no checks: String fields start as Nothing until set.
''' </summary>
Public Class adapter
    Public Property adapterNumber As String

    Public Property slotAddress As String

    Public Property adapterName As String
    Public Property adapterType As String
    ''' <summary>
    ''' The count is held as text, so callers must parse it before doing arithmetic.
    ''' </summary>
    Public Property adapterPortCount As String
End Class

Public Class diskLoop
    Public Property loopNumber As String
    Public Property AportNumber As String
    Public Property BportNumber As String
    Public Property CportNumber As String
    Public Property DportNumber As String
    ''' <summary>
    ''' Integer properties default to 0 when unset, unlike the String fields beside them.
    ''' </summary>
    Public Property loopSpeed As Integer
    Public Property loopShelfCount As Integer
    Public Property driveType As String
End Class

Public Class drive
    Public Property driveNumber As Integer
    Public Property shelfNumber As String
    Public Property loopNumber As String
    Public Property shelfAddress As String
    Public Property driveAddress As String
    ''' <summary>
    ''' Capacity and speed are strings, so they compare as text: "900" sorts after "1200" unless
    ''' parsed first.
    ''' </summary>
    Public Property driveCapacity As String
    Public Property driveSpeed As String
    Public Property driveSerialNumber As String
End Class
